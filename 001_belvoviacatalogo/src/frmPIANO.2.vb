Imports belvovia.controles

Partial Public Class frmPIANO
    Inherits belvovia.controles.frmBaseA

    'Tipico
    ' Lista de variables y objetos dónde se van dejar o recuperal los valores del formulario
    ' si da un error en la carga hay que revisar las refencias
    Protected calGen As New calculo.clsGeneral ' toda la calculaddora
    Protected cosas As New cosas.clsCosas
    Protected almacenPIANO As New clsVRAOLDlmacen(superFrm.idioma)
    Dim dtReguladores As New DataTable 'se usa para obtener los reguladores
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    'datos que vienen del catalogo o de la seleccion de proyecto
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0

    'cosas varias
    Dim modelo As String = ""
    Dim Vu As Integer = 0
    ''' <summary>
    ''' The entries are control names, in the tab order wanted for the flow, calculation and
    ''' sound-level fields. Renaming one of these controls means changing its name here too.
    ''' </summary>
    Dim kOrdenTabControles() As String = {"cmbCaudal", "cmbCalculo", "txtVzuBis", "txtVzu", "txtVsBis", "txtVs", "txtApt", "txtLwaST", "txtLwaAB"}

    ''' <summary>
    ''' Me.New() must come first: it runs InitializeComponent and the field initializers, so the
    ''' values assigned below are not reset to their defaults afterwards.
    ''' </summary>
    Public Sub New(ByVal datosIni As System.Data.DataRow, ByVal formu As System.Windows.Forms.Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Llamada necesaria para el diseñador.
        Me.New()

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

    Public Sub New()
        InitializeComponent()
    End Sub

    'utilidades de grafico
    Protected rm As System.Resources.ResourceManager =
           New System.Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resRegula",
                    My.Application.GetType().Assembly)
    'Valores del formulario Aqui se definen todos los valores 
    'que se desean dinamicos y hay que guardar en la Base de de datos
    Dim misFiltros() As String = New String() {"MODELO", "NW", "AREA"}

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no component, and it is only disposed
        ' when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms

End Class
