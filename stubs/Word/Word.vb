' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), for the members the
' .doc report calls. There is no Word here: the document keeps what it receives and SaveAs writes
' it as plain text, each paragraph on a line and each table row on a line with tab-separated
' cells. Fonts, colours and spacing are kept but not written.
Imports System.IO

Namespace Global.Microsoft.Office.Interop.Word

    Public Enum WdColorIndex
        wdBlack = 1
        wdBlue = 2
        wdPink = 5
        wdRed = 6
        wdYellow = 7
        wdGreen = 11
        wdGray25 = 16
    End Enum

    <System.Runtime.InteropServices.ProgId("Word.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents

        Public Sub Quit()
            Documents.Lista.Clear()
        End Sub
    End Class

    Public Class Documents
        Friend ReadOnly Lista As New List(Of Document)

        Public Function Add() As Document
            Dim oDoc As New Document
            Lista.Add(oDoc)
            Return oDoc
        End Function
    End Class

    Public Class Document
        ' Paragraphs and tables in document order.
        Friend ReadOnly Contenido As New List(Of Object)
        Public ReadOnly Property Paragraphs As Paragraphs
        Public ReadOnly Property Tables As Tables

        Public Sub New()
            Paragraphs = New Paragraphs(Me)
            Tables = New Tables(Me)
        End Sub

        Public Sub SaveAs(ByVal FileName As Object)
            Dim lineas As New List(Of String)
            For Each parte As Object In Contenido
                If TypeOf parte Is Paragraph Then
                    lineas.Add(CType(parte, Paragraph).Range.Text)
                Else
                    Dim oTabla As Table = parte
                    For r As Integer = 1 To oTabla.Celdas.GetLength(0) - 1
                        Dim fila As New List(Of String)
                        For c As Integer = 1 To oTabla.Celdas.GetLength(1) - 1
                            fila.Add(oTabla.Celdas(r, c).Range.Text)
                        Next
                        lineas.Add(String.Join(vbTab, fila))
                    Next
                End If
            Next
            File.WriteAllLines(CStr(FileName), lineas, System.Text.Encoding.GetEncoding(1252))
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, so the document stays in the Documents list; real Word closes
        ''' the document and removes it from Documents.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class Paragraphs
        Private ReadOnly oDoc As Document

        Friend Sub New(ByVal documento As Document)
            oDoc = documento
        End Sub

        Public Function Add() As Paragraph
            Dim oPara As New Paragraph
            oDoc.Contenido.Add(oPara)
            Return oPara
        End Function
    End Class

    Public Class Paragraph
        Public ReadOnly Property Range As New Range(Me)
        Public ReadOnly Property Format As New ParagraphFormat
    End Class

    Public Class ParagraphFormat
        Public Property SpaceAfter As Single
    End Class

    Public Class Range
        Friend ReadOnly Parrafo As Paragraph
        Public Property Text As String = ""
        Public ReadOnly Property Font As New Font

        Friend Sub New(ByVal oPara As Paragraph)
            Parrafo = oPara
        End Sub

        ' Every Paragraphs.Add already starts a paragraph of its own.
        Public Sub InsertParagraphAfter()
        End Sub
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Single
        Public Property Bold As Integer
        Public Property Italic As Integer
        Public Property Underline As Integer
        Public Property ColorIndex As WdColorIndex
    End Class

    Public Class Tables
        Private ReadOnly oDoc As Document

        Friend Sub New(ByVal documento As Document)
            oDoc = documento
        End Sub

        ''' <summary>
        ''' The table takes the place of the paragraph whose range is given.
        ''' </summary>
        Public Function Add(ByVal oRange As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer) As Table
            Dim oTabla As New Table(NumRows, NumColumns)
            Dim pos As Integer = oDoc.Contenido.IndexOf(oRange.Parrafo)
            If pos < 0 Then
                oDoc.Contenido.Add(oTabla)
            Else
                oDoc.Contenido(pos) = oTabla
            End If
            Return oTabla
        End Function
    End Class

    Public Class Table
        Friend ReadOnly Celdas(,) As Paragraph
        Private ReadOnly mColumnas As New ColumnList

        Friend Sub New(ByVal filas As Integer, ByVal columnas As Integer)
            ReDim Celdas(filas, columnas)
            For r As Integer = 1 To filas
                For c As Integer = 1 To columnas
                    Celdas(r, c) = New Paragraph
                Next
            Next
            For c As Integer = 1 To columnas
                mColumnas.Add(New ColumnItem)
            Next
        End Sub

        ''' <summary>
        ''' Has no range check in this stub: row 0 or column 0 gives Nothing, and an index past the
        ''' size throws IndexOutOfRangeException, whereas real Word raises a COM error for a cell
        ''' that does not exist.
        ''' </summary>
        Public Function Cell(ByVal Row As Integer, ByVal Column As Integer) As Paragraph
            Return Celdas(Row, Column)
        End Function

        Public ReadOnly Property Columns As Columns
            Get
                Return mColumnas
            End Get
        End Property
    End Class

    Friend Class ColumnList
        Inherits List(Of Column)
        Implements Columns

        Default Public Overloads ReadOnly Property Item(ByVal Index As Integer) As Column Implements Columns.Item
            Get
                Return MyBase.Item(Index - 1)
            End Get
        End Property
    End Class

    Friend Class ColumnItem
        Implements Column
        Public Property Width As Single Implements Column.Width
    End Class

End Namespace
