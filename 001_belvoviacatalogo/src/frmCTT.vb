' Designer-generated part of the form frmCTT, built on frmBaseA: it declares the form's controls
' as WithEvents fields, pairing each FlatComboBox with a Label, and adds private fields for a CTT
' service, a list of CttDTO items, a filter DTO, a DataRow and another Form.
Imports belvovia.Catalogo.datos
Imports belvovia.Catalogo.controles
Imports belvovia.Catalogo.cosas
Imports belvovia.datos.Aplicacion.Grupos.recursos
Imports belvovia.point
Imports IContainer = Unity.IContainer

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCTT
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this class bind to these controls, and
    ''' assigning a new control to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents lblMontaje As System.Windows.Forms.Label
    Friend WithEvents cmbPosicion As belvovia.controles.FlatComboBox
    Friend WithEvents lblPosicion As System.Windows.Forms.Label
    Friend WithEvents cmbControl As belvovia.controles.FlatComboBox
    Friend WithEvents lblControl As System.Windows.Forms.Label
    Friend WithEvents cmbCnxElectrica As belvovia.controles.FlatComboBox
    Friend WithEvents lblCnxElectrica As System.Windows.Forms.Label
    Friend WithEvents cmbFiltro As belvovia.controles.FlatComboBox
    Friend WithEvents lblFiltro As System.Windows.Forms.Label
    Friend WithEvents cmbBandeja As belvovia.controles.FlatComboBox
    Friend WithEvents lblBandeja As System.Windows.Forms.Label
    Friend WithEvents cmbPosCnxW As belvovia.controles.FlatComboBox
    Friend WithEvents lblPosCnxW As System.Windows.Forms.Label
    ''' <summary>
    ''' These txt fields are Labels, so their values show as text the user cannot edit.
    ''' </summary>
    Friend WithEvents txtQTP_F As System.Windows.Forms.Label
    Friend WithEvents txtQT_F As System.Windows.Forms.Label
    Friend WithEvents txtQS_F As System.Windows.Forms.Label
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbAltura As belvovia.controles.FlatComboBox
    Friend WithEvents lblPrimario As System.Windows.Forms.Label
    Friend WithEvents pnRegulacion As System.Windows.Forms.Panel
    Friend WithEvents lblRpmU As System.Windows.Forms.Label
    Friend WithEvents pnVmotor As System.Windows.Forms.Panel
    ''' <summary>
    ''' These are four separate CheckBoxes, and nothing in their type makes checking one clear the
    ''' others.
    ''' </summary>
    Friend WithEvents btnRpm100u As System.Windows.Forms.CheckBox
    Friend WithEvents btnRpm75u As System.Windows.Forms.CheckBox
    Friend WithEvents btnRpm25u As System.Windows.Forms.CheckBox
    Friend WithEvents btnRpm50u As System.Windows.Forms.CheckBox
    Friend WithEvents lblCnxW As System.Windows.Forms.Label
    Friend WithEvents cmbCnxW As belvovia.controles.FlatComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtQTT_C As System.Windows.Forms.Label
    Friend WithEvents txtQTT_F As System.Windows.Forms.Label
    Friend WithEvents lblQTT As System.Windows.Forms.Label
    Friend WithEvents txtSpfr As System.Windows.Forms.Label
    Friend WithEvents lblSpfr As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label


    ''' <summary>
    ''' Protected, so classes derived from frmCTT can reach the language object too.
    ''' </summary>
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas

    ''' <summary>
    ''' Typed as the ICttService interface, so any implementation of it can be assigned.
    ''' </summary>
    Private _iModel As SelroLix.CTT.ICttService
    Private _CTTs As List(Of SelroLix.CTT.DTOs.CttDTO)

    ''' <summary>
    ''' A single CttDTO, the same type as the entries of _CTTs.
    ''' </summary>
    Private _CTTFilter As SelroLix.CTT.DTOs.CttDTO


    Private datosIni As DataRow
    Private llamado As Form

#Region "Orden tabulacion controles"

#End Region

#Region "Filtros"

#End Region


End Class
