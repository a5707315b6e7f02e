' A Windows Forms dialog class with editors for datum transformation parameters: translation,
' rotation and scale text boxes with their labels, a method combo box, a datum text box, save and
' cancel buttons, and a context menu with add and delete items. Seventeen String fields hold
' phrases in the default language. The ori fields are all Strings, one per parameter, next to a
' Boolean flag and a separator Char. The constructor calls InitializeComponent, and Dispose
' releases the components container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormEditCalGeo
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets event handlers bind to them through Handles clauses.
    ''' </summary>
    Friend WithEvents textYde As System.Windows.Forms.TextBox
    Friend WithEvents textXde As System.Windows.Forms.TextBox
    Friend WithEvents labelSde As System.Windows.Forms.Label
    Friend WithEvents labelRotZde As System.Windows.Forms.Label
    Friend WithEvents textRotXde As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents labelRotYde As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents labelRotXde As System.Windows.Forms.Label
    Friend WithEvents comboMetodo As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents textDatum As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
    Friend WithEvents Button_Guardar As System.Windows.Forms.Button

    ''' <summary>
    ''' The two menu items belong to this strip, so its entries are add and delete.
    ''' </summary>
    Friend WithEvents ContextMenuElip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuElipAñadir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuElipEliminar As System.Windows.Forms.ToolStripMenuItem

    'frases en el idioma predeterminado

    Private frase0 As String
    Private frase1 As String
    Private frase2 As String
    Private frase3 As String
    Private frase4 As String
    Private frase5 As String
    Private frase6 As String
    Private frase7 As String
    Private frase8 As String
    Private frase9 As String
    Private frase10 As String
    Private frase11 As String
    Private frase12 As String
    Private frase13 As String
    Private frase14 As String
    Private frase15 As String
    Private frase16 As String


    'Variables
    Private INIzona As String
    Private INIdatum As String
    ''' <summary>
    ''' A Char field starts as ChrW(0) until code assigns it.
    ''' </summary>
    Private sep As Char

    ''' <summary>
    ''' The parameter fields keep values as text, so any arithmetic on them needs a parse first.
    ''' </summary>
    Private oriElipL As String
    Private oriAlocal As String
    Private oriBlocal As String
    Private oriProyec As String
    Private oriUTM As String
    Private oriHUSO As String
    Private orizona As String
    Private oriLocalizacion As String
    Private oriLonCentral As String
    Private oriLongitud As String
    Private oriLatCentral As String
    Private oriHemisferio As String
    Private oriFalsoEste As String
    Private oriFalsoNorte As String
    Private oriFacEscala As String
    Private oriLonPositiva As String
    Private oriLatPositiva As String
    Private oriDirecAcimut As String
    Private oriParalelo1 As String
    Private oriParalelo2 As String
    Private oriDDatum As String
    Private oriMetodo As String
    Private oriXdeWGS84 As String
    Private oriYdeWGS84 As String
    Private oriZdeWGS84 As String
    Private oriRotXdeWGS84 As String
    Private oriRotYdeWGS84 As String
    Private oriRotZdeWGS84 As String
    Private oriSdeWGS84 As String
    Private oriXaWGS84 As String
    Private oriYaWGS84 As String
    Private oriZaWGS84 As String
    Private oriRotXaWGS84 As String
    Private oriRotYaWGS84 As String
    Private oriRotZaWGS84 As String
    Private oriSaWGS84 As String
    ''' <summary>
    ''' As a Boolean field this starts False on every new instance.
    ''' </summary>
    Private datosInicialesGuardados As Boolean

    'Declaraciones de Variables a nivel de módulo
    Private AAboton As String
    Private AAedit As String

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when components.Dispose throws.
        Try
            ' The Nothing check avoids a null reference on a form with no container, and a False
            ' disposing value skips managed cleanup.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
