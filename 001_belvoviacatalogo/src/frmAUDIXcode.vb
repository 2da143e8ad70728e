' Declares the designer half of a form built on frmBaseA: labels paired with FlatComboBox
' selectors, grouped by the suffixes ADSC, ADSXW, ADSX and ADSA, plus per-instance state for a
' product DTO and its codes. The parameterless constructor builds the controls through
' InitializeComponent. The DTO overload chains to it first, so the product is attached only after
' every control exists. Dispose releases the designer's component container before handing off to
' the base form.
Imports belvovia.controles
Imports TorraTec.Audix.Services
Imports TorraTec.Audix.DTOs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAUDIXcode
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblLINEAADSC As Label
    Friend WithEvents cmbLAMACOLORADSC As controles.FlatComboBox
    Friend WithEvents xDescripcionDif As TextBox
    Friend WithEvents lblLAMAPOSADSC As Label
    Friend WithEvents cmbLAMAPOSADSC As controles.FlatComboBox
    Friend WithEvents pnCodeADSXW As controles.miPanelRayas
    Friend WithEvents lblLAMAPOSADSXW As Label
    Friend WithEvents cmbLAMAPOSADSXW As controles.FlatComboBox
    Friend WithEvents cmbLINEAADSXW As controles.FlatComboBox
    Friend WithEvents lblTIPOADSXW As Label
    Friend WithEvents cmbFIJACIONADSXW As controles.FlatComboBox
    Friend WithEvents cmbLARGOADSXW As controles.FlatComboBox
    Friend WithEvents lblFIJACIONADSXW As Label
    Friend WithEvents lblLARGOADSXW As Label
    Friend WithEvents cmbMARCOSUPADSXW As controles.FlatComboBox
    Friend WithEvents lblMARCOSUPADSXW As Label
    Friend WithEvents cmbMARCOPERFILADSXW As controles.FlatComboBox
    Friend WithEvents lblMARCOPERFILADSXW As Label
    Friend WithEvents lblAIREADSXW As Label
    Friend WithEvents cmbAIREADSXW As controles.FlatComboBox
    Friend WithEvents lblEJECUCIONADSXW As Label
    Friend WithEvents cmbEJECUCIONADSXW As controles.FlatComboBox
    Friend WithEvents cmbTIPOADSXW As controles.FlatComboBox
    Friend WithEvents lblLAMACOLORADSXW As Label
    Friend WithEvents lblLINEAADSXW As Label
    Friend WithEvents cmbLAMACOLORADSXW As controles.FlatComboBox
    Friend WithEvents lblLAMAPOSADSX As Label
    Friend WithEvents cmbLAMAPOSADSX As controles.FlatComboBox
    Friend WithEvents cmbLINEAADSX As controles.FlatComboBox
    Friend WithEvents lblTIPOADSX As Label
    Friend WithEvents cmbFIJACIONADSX As controles.FlatComboBox
    Friend WithEvents cmbLARGOADSX As controles.FlatComboBox
    Friend WithEvents lblFIJACIONADSX As Label
    Friend WithEvents lblLARGOADSX As Label
    Friend WithEvents cmbMARCOSUPADSX As controles.FlatComboBox
    Friend WithEvents lblMARCOSUPADSX As Label
    Friend WithEvents cmbMARCOPERFILADSX As controles.FlatComboBox
    Friend WithEvents lblMARCOPERFILADSX As Label
    Friend WithEvents lblAIREADSX As Label
    Friend WithEvents cmbAIREADSX As controles.FlatComboBox
    Friend WithEvents lblEJECUCIONADSX As Label
    Friend WithEvents cmbEJECUCIONADSX As controles.FlatComboBox
    Friend WithEvents cmbTIPOADSX As controles.FlatComboBox
    Friend WithEvents lblLAMACOLORADSX As Label
    Friend WithEvents lblLINEAADSX As Label
    Friend WithEvents cmbLAMACOLORADSX As controles.FlatComboBox
    Friend WithEvents lblAIREADSA As Label
    Friend WithEvents cmbAIREADSA As controles.FlatComboBox

    Public estado As Boolean = False
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Each form instance builds its own Audix model behind the iAudix interface; field
    ''' initializers run before InitializeComponent, so the model already exists while the controls
    ''' are being created.
    ''' </summary>
    Protected iModel As TorraTec.Audix.Services.iAudix = New TorraTec.Audix.Services.Audix
    ''' <summary>
    ''' Read once from superFrm.idioma when the form is constructed; a later change there is not
    ''' seen by this form.
    ''' </summary>
    Private _idioma As String = superFrm.idioma
    Protected _product As TorraTec.Audix.DTOs.AudixDTO
    ''' <summary>
    ''' Starts False; nothing in this class changes it.
    ''' </summary>
    Private _CompuertaCerrada As Boolean = False
    ''' <summary>
    ''' Class-level Dim fields are Private; these four strings are paired as current and Old values,
    ''' each with a Dif variant, and start as Nothing rather than empty.
    ''' </summary>
    Dim _codigo As String
    Dim _codigoOld As String
    Dim _codigoDif As String
    Dim _codigoOldDif As String

    ''' <summary>
    ''' Chains to New() first, so controls and field initializers are ready before the product is
    ''' stored; code inside InitializeComponent therefore sees _product as Nothing. ByRef would let
    ''' the caller's variable be replaced, but this constructor only keeps the reference.
    ''' </summary>
    Sub New(ByRef l As TorraTec.Audix.DTOs.AudixDTO)
        Me.New()
        _product = l
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no container-owned components; base
        ' Dispose runs in every case so frmBaseA can release its own resources.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
