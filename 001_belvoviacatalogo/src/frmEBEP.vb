' Declares the controls and state fields of a partial form class derived from frmBase. There are
' input text boxes with labels, two radio buttons, a motor combo box, two rows of eight result
' text boxes, a selection grid and a button strip. Every control is declared WithEvents, so
' methods in the class can handle its events through Handles clauses. Protected and private fields
' keep a language object, three model objects, a data row, a form reference and five integers that
' persist for the form's lifetime.
Imports belvovia.calculo
Imports belvovia.cosas.clsCosas
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Productos
Imports belvovia.catalogo.calculo
Partial Public Class frmEBEP
    Inherits belvovia.controles.frmBase

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The button strip is a custom control type, so any handler written for it must match that
    ''' type's own events rather than a standard Button's.
    ''' </summary>
    Friend WithEvents Botonera As controles.ControlesUsuario.VectorBotones
    Friend WithEvents pnDimension As System.Windows.Forms.Panel
    Friend WithEvents lblFiltro As System.Windows.Forms.Label
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents lblFiltroText As System.Windows.Forms.Label
    Friend WithEvents spnResultado As System.Windows.Forms.Panel
    Friend WithEvents spnInicio As System.Windows.Forms.Panel
    Friend WithEvents TaDiametro As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Radio buttons that share one parent control uncheck each other automatically, so at most one
    ''' of rbVS and rbVzu can be checked at a time.
    ''' </summary>
    Friend WithEvents rbVS As System.Windows.Forms.RadioButton
    Friend WithEvents rbVzu As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents taVzu As System.Windows.Forms.TextBox
    Friend WithEvents taApt As System.Windows.Forms.TextBox
    Friend WithEvents taVs As System.Windows.Forms.TextBox
    Friend WithEvents txtVzu As System.Windows.Forms.TextBox
    Friend WithEvents txtApt As System.Windows.Forms.TextBox
    Friend WithEvents txtVS As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblVs As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents cmbMotor As controles.FlatComboBox
    Friend WithEvents lblDiametro As System.Windows.Forms.Label
    Friend WithEvents lblMotor As System.Windows.Forms.Label
    Friend WithEvents lblres1 As System.Windows.Forms.Label
    ''' <summary>
    ''' These two text boxes head the two result rows that the per-column boxes below fill out.
    ''' </summary>
    Friend WithEvents txtDbares2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDbares1 As System.Windows.Forms.TextBox
    Friend WithEvents lblres2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The second result row holds eight text boxes whose names end in res2 and carry the numbers
    ''' 63 through 8000.
    ''' </summary>
    Friend WithEvents txt2000res2 As System.Windows.Forms.TextBox
    Friend WithEvents txt125res2 As System.Windows.Forms.TextBox
    Friend WithEvents txt500res2 As System.Windows.Forms.TextBox
    Friend WithEvents txt1000res2 As System.Windows.Forms.TextBox
    Friend WithEvents txt63res2 As System.Windows.Forms.TextBox
    Friend WithEvents txt8000res2 As System.Windows.Forms.TextBox
    Friend WithEvents txt4000res2 As System.Windows.Forms.TextBox
    Friend WithEvents txt250res2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' The first result row mirrors the second, with the same eight numbers and the suffix res1, so
    ''' code that fills both rows can pair each box by its number.
    ''' </summary>
    Friend WithEvents txt2000res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt125res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt500res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt1000res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt63res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt8000res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt4000res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt250res1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl250RC As System.Windows.Forms.Label
    Friend WithEvents lbl2000RC As System.Windows.Forms.Label
    Friend WithEvents lbl1000RC As System.Windows.Forms.Label
    Friend WithEvents lbl63RC As System.Windows.Forms.Label
    Friend WithEvents lbl4000RC As System.Windows.Forms.Label
    Friend WithEvents lbl125RC As System.Windows.Forms.Label
    Friend WithEvents lbl500RC As System.Windows.Forms.Label
    Friend WithEvents lb8000RC As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' The selection grid is a custom nuevoDG control placed with pnGrid.
    ''' </summary>
    Friend WithEvents dgSeleccion As controles.nuevoDG
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents taLwaAB As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These fields are Protected, so a derived form can read or replace the language object and
    ''' the three model objects.
    ''' </summary>
    Protected idiomaForm As clsIdiomas
    Protected modelos As ZenvaLio.Reguladores.clsEBEP
    Protected motorEB As ZenvaLio.Reguladores.clsVRmotor
    Protected eikEBEP As clsVRerk

    ''' <summary>
    ''' The DataRow stays Nothing until code assigns it, so any read must come after that
    ''' assignment.
    ''' </summary>
    Private datosIni As DataRow

    Private llamado As Form

    ''' <summary>
    ''' These five Integer fields start at 0 and keep their values between calls for as long as the
    ''' form instance exists.
    ''' </summary>
    Private ultVzuMax As Integer
    Private ultVzuMin As Integer
    Private ultVsMax As Integer
    Private ultVsMin As Integer
    Private ultCalculo As Integer
End Class
