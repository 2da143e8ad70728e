Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas

Partial Public Class frmVARS
    Inherits belvovia.controles.frmBaseA

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Zero and empty string are the defaults when the caller passes no project line, quantity,
    ''' price, positions or remarks.
    ''' </summary>
    Sub New(ByVal datosIni As DataRow, ByVal formu As Windows.Forms.Form _
            , Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0 _
            , Optional ByVal Unidades As Integer = 0 _
            , Optional ByVal Precio As Integer = 0 _
            , Optional ByVal Pos1 As String = "" _
            , Optional ByVal Pos2 As String = "" _
            , Optional ByVal Observa As String = "" _
            )
        ' Me.New runs InitializeComponent and the field initializers first, so the designer
        ' controls exist and these assignments overwrite the field defaults.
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

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, never from the finalizer.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected calGen As New belvovia.catalogo.calculo.clsGeneral
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    Protected almacenVARS As New clsVRAOLDlmacen(controles.superFrm.idioma)
    Private dtReguladores As New DataTable
    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private modelo As String = ""
    Private Vu As Integer = 0

    ''' <summary>
    ''' The entries are control names, so a renamed control must be renamed here as well.
    ''' </summary>
    Private kOrdenTabControles() As String = {"cmbCaudal", "cmbCalculo", "txtVzuBis", "txtVzu", "txtVsBis", "txtVs", "txtApt", "txtLwaST", "txtLwaAB"}

    ''' <summary>
    ''' The base name is the root namespace plus "resRegula", e.g. "belvovia.My" becomes
    ''' "belvovia.resRegula". Replace strips every "My" in the name, not only the trailing part.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New System.Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resRegula", My.Application.GetType().Assembly)
    Private misFiltros() As String = {"MODELO", "NW"}
End Class
