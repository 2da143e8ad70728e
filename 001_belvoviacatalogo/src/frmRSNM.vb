' Declares the controls and state of a form derived from controles.frmBaseA, and adds a
' constructor that chooses reduced mode from a flag after normal construction has run.
Imports PelnoNia.Silenciadores
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmRSNM
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, so assigning a new control to a
    ''' field moves its handlers with it.
    ''' </summary>
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtAPT_r As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txtVk_r As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents lblVstirn_r As System.Windows.Forms.Label
    Friend WithEvents txtVs_r As System.Windows.Forms.Label
    Friend WithEvents lblVZU_r As System.Windows.Forms.Label
    Friend WithEvents txtVZU_r As System.Windows.Forms.Label
    Friend WithEvents pnVars As System.Windows.Forms.Panel
    Friend WithEvents pnVars_r As System.Windows.Forms.Panel
    Friend WithEvents tsSD As System.Windows.Forms.ToolStripButton

#Region "Propiedades"
#Region "Objetos"
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Typed to the IClsRSNM interface and Protected, so derived forms can reach the model.
    ''' </summary>
    Protected iModel As IClsRSNM

#End Region

#Region "Variables"
    Private datosIni As DataRow
    Private llamado As System.Windows.Forms.Form

#End Region

#End Region

    ''' <summary>
    ''' Me.New() must come first, so the parameterless setup runs before reducido is set; True gives
    ''' reducido False, and False gives True.
    ''' </summary>
    Public Sub New(ByVal NORMAL As Boolean)
        Me.New()
        reducido = Not NORMAL
    End Sub
End Class
