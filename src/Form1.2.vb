' Partial Form1 class holding its starting state flags, a constructor that builds the designer
' controls, and a Dispose override that frees the component container before the base form
' cleanup.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Management
Imports System.Media
Imports System.IO.StringReader
Imports GMap.NET
Imports System.Net.WebRequestMethods

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private ConectarEquipos As Boolean = False
    Private formulariocargado As Boolean = False

    Private puntocapturado As Boolean = False
    Private desPuntoTraking As Boolean = True
    Private desGPS1 As Boolean = True
    Private desGPS2 As Boolean = True
    Private desCapas As Boolean = True
    Private Bo_ok As String = ""
    Private verventana As String = "centrada"
    ''' <summary>
    ''' Upper bounds are inclusive, so this holds 16 rows by 3 columns of strings.
    ''' </summary>
    Private listLenguajes(15, 2) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally runs the base disposal even if freeing the components throws.
        Try
            ' Components are freed only on an explicit dispose, not when disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
