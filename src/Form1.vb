' Declares a designer-generated Windows Forms class holding its toolbar buttons, status labels,
' menu item and picture box as WithEvents fields, along with private working state: a log object,
' a cMoviles object, an index, language strings, tracking-state strings and one previous Double
' value; no behaviour is defined here.
Imports System.Windows.Forms
Imports System.Media
Imports System.Threading
Imports Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.DateTime
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and reassigning a field moves those
    ''' handlers to the new instance.
    ''' </summary>
    Friend WithEvents ToolReplanteo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ventaBrujulaAprox As System.Windows.Forms.PictureBox
    Friend WithEvents ToolVentaIz As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolVentaCen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolVentaDe As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolGrabacion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripInforme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Angrota As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolIncrementGiro As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' Declared without New, so both stay Nothing until assigned, and member access before then
    ''' throws NullReferenceException.
    ''' </summary>
    Dim oLog As cLog
    Dim oMoviles As cMoviles

    ''' <summary>
    ''' Starts at 0, which cannot be told apart from a real index 0.
    ''' </summary>
    Dim IndexPuntcapturado As Integer

    'irabaliza cadenas de menus idioma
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
    Dim frase12 As String
    Dim frase13 As String
    Dim frase14 As String
    Dim frase16 As String
    Dim frase18 As String
    Dim frase19 As String
    Dim frase22 As String
    Dim frase26 As String
    Dim frase27 As String
    Dim frase28 As String
    Dim frase29 As String
    Dim frase30 As String
    Dim frase31 As String
    Dim frase32 As String
    Dim frase33 As String
    Dim frase34 As String
    Dim frase35 As String
    Dim frase36 As String
    Dim frase37 As String
    Dim frase38 As String

    ''' <summary>
    ''' Both start as Nothing, which VB's = operator treats as equal to an empty string.
    ''' </summary>
    Dim ssEstadoGPS1 As String  'estado del tracking cada segundo, si cambia salta mensaje
    Dim ssEstadoGPS2 As String  'estado del tracking cada segundo, si cambia salta mensaje

    ''' <summary>
    ''' Starts at 0 until first assigned.
    ''' </summary>
    Dim rumboanterior As Double

End Class
