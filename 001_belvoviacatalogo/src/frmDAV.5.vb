Option Compare Text

Imports belvovia.controles

''' <summary>
''' The DAV form's designer container, the fields the other parts read and its constructors: plain
''' opening from the menu, and reopening a saved project line.
''' </summary>
Partial Public Class frmDAV
    Inherits belvovia.controles.frmBaseA

    Private components As System.ComponentModel.IContainer
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' The saved row passed in when a project line is reopened; a plain opening from the menu
    ''' leaves it Nothing.
    ''' </summary>
    Private datosIni As DataRow
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Resources are looked up by name in resDAV inside the application's assembly.
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager("belvovia.catalogo.resDAV", My.Application.GetType().Assembly)

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Me.New() runs the full setup first, so the project-line values below overwrite the
        ' defaults it sets, such as the empty Pos1, Pos2 and Observa.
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
        ' The language must be read before almacenDAV is built, since that store is created with
        ' it.
        _idioma = superFrm.idioma
        cosas = New catalogo.cosas.clsCosas
        almacenDAV = New clsDIFalmacen(_idioma)
        dtModels = New DataTable
        ' Project and line models both open the database held in superFrm.disco.
        modProyecto = New clsProyecto(superFrm.disco)
        modLineas = New clsLineas(superFrm.disco)
        misFiltros = New String() {"TIPO", "NW"}
        allTxt = New List(Of mCaja)
        Pos1 = "" : Pos2 = "" : Observa = ""
        iModel = New ZenlaTo.Difusores.clsDAV
        ' cuadros comes from iModel, so it must follow the line that creates the model.
        cuadros = iModel.cuadroFn("DAV")
        InitializeComponent()
    End Sub
End Class
