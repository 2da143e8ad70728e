' Part of the frmMAKS form: it declares the form's shared state, including calculator objects, a
' models table, a 100 ms timer, project and line models built on disco, and name lists for
' controls and filters. The constructor builds the designer controls, and Dispose releases
' designer components before the base form.
Imports System.ComponentModel
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.controles.superFrm

Partial Public Class frmMAKS
    Inherits belvovia.controles.frmBaseA

#Region " Variables "
    Protected almacenSD As New clsSDnew
    Protected calGen As New belvovia.catalogo.calculo.clsGeneral
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    Protected dtModels As New DataTable
    ''' <summary>
    ''' The constructor argument sets the timer interval to 100 milliseconds.
    ''' </summary>
    Private t As New System.Timers.Timer(100)
    Private miTecla As Boolean = False

    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)

    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private reducido As Boolean = False
    Private resetaUno As Boolean = False

    Private modelo As String = ""

    ''' <summary>
    ''' Twelve control names, held in a fixed order.
    ''' </summary>
    Private kTabControles As String() = {"cmbTipo", _
                                        "txtB", "txtH", "cmbL", "cmbMaterial", "cmbPerfil", "cmbCalculo", "txtVzu", "txtVs", "txtVc", "txtApt", "txtLwa"}
    ''' <summary>
    ''' Seven filter names.
    ''' </summary>
    Private misFiltros As String() = {"TIPO", "TAMCELDA", "NUMCELDAS", "ESPACIO", "BASE", "ALTURA", "LONGITUD"}

    ''' <summary>
    ''' The language is copied once, when the form is constructed, so later changes to
    ''' superFrm.idioma do not reach this field.
    ''' </summary>
    Private _idioma As String = belvovia.controles.superFrm.idioma

    'Manejo de idioma
    Protected rm As Resources.ResourceManager = _
        New Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") + "resSD", My.Application.GetType().Assembly)

#End Region ' Variables

    'Requerido por el Diseñador de Windows Forms

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created none, so the check avoids a null
        ' call, and the base Dispose runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
