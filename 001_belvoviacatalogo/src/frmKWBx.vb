#Disable Warning BC42016 ' Conversión de "String" a "Double".
Imports ZenlaTo.ZenlaTo
Imports SelteTra
Imports belvovia.controles
Imports belvovia.datos
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Reports.Products

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKWBx
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas

    ''' <summary>
    ''' The field is typed by the interface, so a different implementation can be assigned without
    ''' touching the code that uses it.
    ''' </summary>
    Protected iModel As ZenlaToC.KWB.IKWB = New ZenlaToC.KWB.clsKWB
    ' Clase de cálculo 
    Protected IModelFN As New ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services.CamposFuncion
    ''' <summary>
    ''' This initializer calls IModelFN, so it must stay below the IModelFN declaration. Field
    ''' initializers run in textual order, and if the two were swapped IModelFN would still be
    ''' Nothing here. The call runs on every construction, and any exception it throws propagates
    ''' out of New, so the form is never created.
    ''' </summary>
    Protected CuadrosNew As List(Of Global.ZenlaTo.DifusoresComun.CuadroFN.DTOs.CuadroFnDto) = IModelFN.sacaCuadroFn("KWB", "*")
    ''' <summary>
    ''' Starts empty on every construction.
    ''' </summary>
    Protected allTxt As New List(Of belvovia.controles.mCaja)

    Private miNwCode As String = ""
    Private _nwCode As Boolean = False

    Private almacenCOMBI As New clsCOMBIalmacen(belvovia.controles.superFrm.idioma)

#Disable Warning BC42319 ' Conversión de "Integer" a "String".
    Private dtModels As New DataTable
#Enable Warning BC42319 ' Conversión de "Integer" a "String".

    ' Fa la funcio de modul de conexió amb dades indenpendent del tipus de dades.
    Protected modProyecto As New catalogo.clsProyecto(belvovia.controles.superFrm.disco)
    ''' <summary>
    ''' Both modules take superFrm.disco as it is at construction time.
    ''' </summary>
    Protected modLineas As New catalogo.clsLineas(belvovia.controles.superFrm.disco)

    ''' <summary>
    ''' These defaults survive only when the form is built through the parameterless constructor.
    ''' The other constructor always overwrites them, even with the same values.
    ''' </summary>
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0, linProyecto As Integer = 0
    Private Unidades As Integer = 0, precio As Integer = 0

    Private datosIni As DataRow
    Private llamado As System.Windows.Forms.Form

    Private miRa As Integer = 0
    Private kTabControles() As String = {"txtVzu", "txtLwa", "txtAptZu", "txtAptAb"}

    ''' <summary>
    ''' Me.New() must come first so InitializeComponent has created the controls before any state is
    ''' stored. The arguments are stored as given, with no checks, and omitted optionals keep the
    ''' same 0 and "" defaults as the fields.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")

        ' Llamada necesaria para inicializar el diseñador.
        Me.New()

        ' Agregue cualquier inicialización después de la llamada InitializeComponent().
        Me.datosIni = datosIni
        llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa

    End Sub

    ''' <summary>
    ''' Used by the designer and by the overloaded constructor. When called directly, datosIni and
    ''' llamado stay Nothing and the project fields keep their defaults.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Although these initializers appear after the constructors, they run together with all other
    ''' field initializers before the body of New(), so they are already set when
    ''' InitializeComponent executes. The base name must match the embedded resource's full name; a
    ''' mismatch does not fail here but throws MissingManifestResourceException on the first lookup.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resCOMBI", My.Application.GetType().Assembly)
    Private misFiltros() As String = {"NW"}
    ''' <summary>
    ''' The language is read once per form, like the values passed to almacenCOMBI and the project
    ''' modules. A later change to superFrm.idioma does not reach an open form.
    ''' </summary>
    Private _idioma As String = belvovia.controles.superFrm.idioma

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose. On the finalizer path they
        ' are skipped, but the base class is always called.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Enable Warning BC42016 ' Conversión de "String" a "Double".
End Class
