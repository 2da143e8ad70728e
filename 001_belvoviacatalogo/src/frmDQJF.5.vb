Option Compare Text

Imports belvovia.controles

''' <summary>
''' The DQJF form's designer container, the fields the other parts read and its constructors: from
''' the menu, with a preset model, and reopening a saved project line.
''' </summary>
Partial Public Class frmDQJF
    Inherits controles.frmBaseA

    Private components As System.ComponentModel.IContainer
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Private miModelo As String = ""
    Private datosIni As DataRow
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLWA", "txtAPT"}

    ''' <summary>
    ''' Chains to the parameterless constructor, so every field and control exists before the preset
    ''' model name is stored; any other constructor leaves miModelo empty.
    ''' </summary>
    Public Sub New(modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' Builds the form as New() does, then replaces the defaults with the saved project line's
    ''' values and keeps the calling form in llamado.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        Me.llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub

    Public Sub New()
        MyBase.New()
        _idioma = superFrm.idioma
        cosas = New cosas.clsCosas
        ' Takes _idioma, so the language must be read from superFrm on the line above first.
        almacenDQJ = New clsDIFalmacen(_idioma)
        dtModels = New DataTable
        miNwCode = "" : _SK = "" : _SKTexto = ""
        modProyecto = New clsProyecto(superFrm.disco)
        modLineas = New clsLineas(superFrm.disco)
        ' Blank defaults, which the project-line constructor overwrites after this constructor
        ' returns.
        Pos1 = "" : Pos2 = "" : Observa = ""
        rm = New Resources.ResourceManager("belvovia.catalogo.resDQJ", My.Application.GetType().Assembly)
        misFiltros = New String() {"TIPO", "NW"}
        allTxt = New List(Of mCaja)
        iModel = New ZenlaTo.Difusores.clsDQJF
        ' Reads the "DQJ" box-function table from iModel, so the model must be created on the line
        ' above first.
        cuadros = iModel.cuadroFn("DQJ")
        InitializeComponent()
    End Sub
End Class
