Option Compare Text

Imports belvovia.controles

''' <summary>
''' The WDA form's designer container and its constructors: from the menu, and reopening a saved
''' project line. They give the fields of the other parts their starting values.
''' </summary>
Partial Public Class frmWDA
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Component container declared in this part, alongside the fields that both constructors set.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Calls the parameterless constructor first so every field gets its default. Then the saved
    ''' project line's values overwrite them. Optional arguments left out stay 0 or "".
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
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

    ''' <summary>
    ''' The order matters. _idioma is read before clsDIFalmacen is built because that object
    ''' receives it, and cuadros can only be asked of iModel once iModel exists. InitializeComponent
    ''' runs last, after these fields hold values.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _idioma = superFrm.idioma
        cosas = New catalogo.cosas.clsCosas
        almacenWDA = New clsDIFalmacen(_idioma)
        dtModels = New DataTable
        miNwCode = ""
        modProyecto = New clsProyecto(superFrm.disco)
        modLineas = New clsLineas(superFrm.disco)
        Pos1 = "" : Pos2 = "" : Observa = ""
        misFiltros = New String() {"TIPO", "NW"}
        allTxt = New List(Of mCaja)
        kTabControles = New String() {"cmbNW", "txtVZU", "txtLWA", "txtAPT"}
        rm = New Resources.ResourceManager("belvovia.catalogo.resWDA", My.Application.GetType().Assembly)
        iModel = New ZenlaTo.Difusores.newWDA
        cuadros = iModel.cuadroFn("WDA")
        InitializeComponent()
    End Sub
End Class
