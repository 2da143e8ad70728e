' Constructors and disposal for the frmCNVA form. The public constructor resolves a clsCNVA from
' the Unity container and chains to the ICNVA constructor. That constructor stores the model,
' resolves the product files, requests the BIM and PDF files, and then builds the controls. Only
' after that chain returns are the initial row, calling form and project-line values copied into
' fields.
Imports belvovia.catalogo.filemanager
Imports SelroLix.CNVA
Imports Unity

Partial Public Class frmCNVA
  Inherits belvovia.controles.frmBaseA
  Implements IFrmProducts, IFrmCNVA

  'Requerido por el Diseñador de Windows Forms

  Protected calGen As New belvovia.catalogo.calculo.clsGeneral()
  Protected cosas As New belvovia.catalogo.cosas.clsCosas()
  Protected modProyecto As New clsProyecto(belvovia.controles.superFrm.disco)
  Protected modLineas As New clsLineas(belvovia.controles.superFrm.disco)
  Private Pos1 As String = ""
  Private Pos2 As String = ""
  Private Observa As String = ""
  Private Proyecto As Integer = 0
  Private linProyecto As Integer = 0
  Private Unidades As Integer = 0
  Private precio As Integer = 0
  Private OldVr As String = "tpc"
  Private lVpr As Integer = 0
  Private modelo As String = ""
  Private kOrdenTabControles As String() = {"cmbModelo", "cmbLongitud", "cmbUso", "pnTubos", "cmbRefri", "txtAltitud", "txtV", "txtTAW_F", "txtTSW_F", "txtCW_F", "txtTSA_F", "txtHR_F", "txtTAW_C", "txtTSW_C", "txtCW_C", "txtTSA_C", "txtHR_C"}
  Private misFiltros As String() = {"MODELO", "NL", "RPM"}
  Private _idioma As String = belvovia.controles.superFrm.idioma
  Private _LG As Integer = 0
  Private _CARCASA As String = ""
  ''' <summary>
  ''' Resource base name is the application namespace with "My" removed, plus "resCNVA"; for
  ''' example, "App.My" becomes "App.resCNVA".
  ''' </summary>
  Protected rm As New System.Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resCNVA", My.Application.GetType().Assembly)
  Protected Almacen As New System.ComponentModel.BindingList(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Cnva.ListadoCnvaDTO)()

  Public Sub New(ByVal datosIni As System.Data.DataRow, ByVal formu As System.Windows.Forms.Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
    ' VB requires Me.New to be the first statement, so the field initializers and
    ' InitializeComponent have already run before the assignments below overwrite the defaults.
    Me.New(BelvoviaApplication.UnityContainer.Resolve(Of clsCNVA)())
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

  Sub New(ByVal CNVX As ICNVA)
    MyBase.New()

    iModel = CNVX

    ' The key uses the runtime type name, so frmCNVA looks up "frmCNVAFiles" and a derived form
    ' looks up its own name plus "Files".
    productFiles = BelvoviaApplication.UnityContainer.Resolve(Of IProductFiles)($"{Me.GetType().Name}Files")
    productFiles.GetBIMFile("paramBIM")
    productFiles.GetPDFFile("paramPDF")

    InitializeComponent()

  End Sub

  'Form reemplaza a Dispose para limpiar la lista de componentes.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' The designer components are released only on an explicit Dispose, not during finalization.
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

End Class
