' Part of a designer-generated form class that declares its text-box, stop-button, picture, label,
' panel and grid controls and offers two ways to build the form. Both constructors first run the
' parameterless constructor. One then sets reducido from a NORMAL flag; the other stores a source
' DataRow, the calling form and project, line, unit, price, position and observation values.
Imports System.Resources
Imports belvovia.catalogo.cosas
imports belvovia.catalogo.calculo
Imports PelnoNia.Silenciadores
Imports belvovia.Luft.Documentation.API.Client
Imports belvovia.Luft.Documentation.API.Models.enums
Imports belvovia.enums
Imports belvovia.extensions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMAKS
    Inherits belvovia.controles.frmBaseA

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtB As belvovia.controles.mCaja
    Friend WithEvents txt4000AT As belvovia.controles.mCaja
    Friend WithEvents tsStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents picK As System.Windows.Forms.PictureBox
    Friend WithEvents lblRI_r As System.Windows.Forms.Label
    Friend WithEvents pnRuidos As System.Windows.Forms.Panel
    Friend WithEvents dgRuidos As belvovia.controles.miDGW
    Friend WithEvents pnVars As System.Windows.Forms.Panel
    Friend WithEvents pnVars_r As System.Windows.Forms.Panel

#Region "CONSTRUCTORES"
    Public Sub New(ByVal NORMAL As Boolean)
        ' Passing False for NORMAL sets reducido to True, and True sets it to False.
        Me.New() : reducido = Not (NORMAL)
    End Sub
    ''' <summary>
    ''' Omitted optional arguments arrive as 0 for the numbers and as empty strings for the texts.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
        ' This constructor always leaves reducido False, whatever the parameterless constructor
        ' set.
        reducido = False
    End Sub
#End Region

    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected iModel As IClsMAKS

    Private datosIni As DataRow
    Private llamado As Form


End Class
