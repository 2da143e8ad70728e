' Declares the designer-side fields of a Windows Forms form that inherits frmBaseA: labels, mCaja
' input boxes, a combo box, panels, a grid and toolbar buttons, plus fields for a model interface,
' a language group, a data row and a form reference.
Imports belvovia.calculators.ImgAirThrow
Imports belvovia.calculators.ImgLuft
Imports TorraTec
Imports QuaviLia
Imports ZenlaTo
Imports PeldaLix
Imports System.Timers
Imports BELVOVIA.SLDTO
Imports PelnoNia.Silenciadores
Imports belvovia.catalogo.cosas
Imports System.Threading
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMWSK
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events through Handles
    ''' clauses, and reassigning a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents txtL_r As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtH_r As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtB_r As System.Windows.Forms.Label
    Friend WithEvents lblCalculo As System.Windows.Forms.Label
    Friend WithEvents cmbCalculo As controles.FlatComboBox
    ''' <summary>
    ''' The _r fields are plain labels, so they only show values, while these mCaja boxes take
    ''' input.
    ''' </summary>
    Friend WithEvents txtH As belvovia.controles.mCaja
    Friend WithEvents txtB As belvovia.controles.mCaja
    Friend WithEvents txt4000AT As belvovia.controles.mCaja
    Friend WithEvents tsStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents picK As System.Windows.Forms.PictureBox
    Friend WithEvents lblRI_r As System.Windows.Forms.Label
    Friend WithEvents pnRuidos As System.Windows.Forms.Panel
    Friend WithEvents dgRuidos As controles.miDGW
    Friend WithEvents pnVars As System.Windows.Forms.Panel
    Friend WithEvents pnVars_r As System.Windows.Forms.Panel
    Friend WithEvents lblNBS As Label
    Friend WithEvents tsSD As ToolStripButton

    ''' <summary>
    ''' Protected, so forms derived from frmMWSK can reach these two fields directly.
    ''' </summary>
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected iModel As iClsMWSK
    ''' <summary>
    ''' Dim at class level makes these private to frmMWSK, and both hold Nothing until assigned.
    ''' </summary>
    Dim datosIni As System.Data.DataRow
    Dim llamado As Windows.Forms.Form


#Region "variables de traduccion"
#End Region
End Class
