' Partial half of a Windows Forms project form built on frmBase, holding its controls, its data
' for the line grid and its project and line models. The constructor builds the controls, and
' Dispose releases the component container before the base form cleans up.
Imports belvovia.datos
Imports System.Resources
Imports belvovia.datos.General
Imports belvovia.catalogo.Articulo
Imports belvovia.catalogo.Detalle

Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.catalogo.clases

Partial Public Class frmProyecto
    Inherits belvovia.controles.frmBase

    ''' <summary>
    ''' Container for designer-created components; Dispose checks it for Nothing before releasing
    ''' it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ttProyecto As System.Windows.Forms.ToolTip
    Friend WithEvents Botonera As belvovia.controles.ControlesUsuario.VectorBotones
    Friend WithEvents spnLineas As System.Windows.Forms.Panel
    Friend WithEvents spnCabecera As System.Windows.Forms.Panel
    Friend WithEvents lblDatosPro As System.Windows.Forms.Label
    Friend WithEvents dglINEAS As belvovia.controles.nuevoDG
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents btnCabecera As System.Windows.Forms.ImageList
    Friend WithEvents btnLineas As System.Windows.Forms.ImageList
    Friend WithEvents txtPoblacion As System.Windows.Forms.TextBox
    Friend WithEvents txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents pnProyecto As System.Windows.Forms.Panel
    Friend WithEvents txtProyecto As System.Windows.Forms.TextBox
    Friend WithEvents fechaProyecto As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents txtMachtCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCpais As System.Windows.Forms.TextBox
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents pnCliente As System.Windows.Forms.Panel
    Friend WithEvents txtCPAP_C As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Unlike dvLin and dsLin, which start as Nothing, dtLin is created with the form as an empty
    ''' table.
    ''' </summary>
    Private dvLin As DataView
    Private dsLin As DataSet
    Private dtLin As New DataTable
    Private modProyecto As clsProyecto
    Private modLineas As clsLineas
    ''' <summary>
    ''' Starts at 0 until assigned, so 0 means no project has been set yet.
    ''' </summary>
    Private IdProyecto As Integer
    Protected idiomaForm As clsIdiomas
    Dim miDic As New clsDicio

    ''' <summary>
    ''' InitializeComponent runs first so the WithEvents control fields are set before any other
    ''' code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are only released when disposing is True; on the finalizer path they
        ' are skipped.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed in both cases, after this form's own components.
        MyBase.Dispose(disposing)
    End Sub

End Class
