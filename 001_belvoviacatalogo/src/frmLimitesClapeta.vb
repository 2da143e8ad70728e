' Displays the minimum and maximum limits of a set of input boxes for a product family. The
' three-argument constructor stores the boxes, the family and the air value. On Load the form
' names itself, loads its translated texts, moves to the top-left corner and fills the limit
' fields. Cargamodelo iterates miCajasList, so that constructor must be used before the form is
' shown.
Option Compare Text
Imports belvovia.datos
Imports belvovia.datos.Tablas

Public Class frmLimitesClapeta
    Inherits belvovia.controles.frmBaseA

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    Protected miCajasList As List(Of belvovia.controles.mCaja)
    Protected miCod As String
    Protected miFam As String
    Protected miAire As String
    Protected listXY As New List(Of String) From {""}
    ''' <summary>
    ''' Aire defaults to "Z" when omitted. The values are only stored here and are read once Load
    ''' runs.
    ''' </summary>
    Public Sub New(combi As List(Of belvovia.controles.mCaja), familia As String, Optional Aire As String = "Z")
        ' Llamada necesaria para el diseñador.
        Me.New()
        Me.miCajasList = combi
        Me.miFam = familia
        Me.miAire = Aire
    End Sub


    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub
    Private Sub frmFicha_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The name is set before clsIdiomas is built because it is passed as the key for this
        ' form's texts.
        Me.Name = "frmLimites"
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(belvovia.controles.superFrm.idioma, Me.Name)
        Me.CargarIdiomas()
        Me.Location = New Point(0, 0)
        Me.Cargamodelo()

    End Sub
    Private Sub CargarIdiomas()
        Try
            Me.revisaIdioma(Me, idiomaForm.getListadoDT)
            ' The caption copies miTitulo after revisaIdioma has translated it.
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            Me.objError.MsgAnexo = "Tecnico"
            Me.objError.Excepcion = ex
            Me.msgError(Me.objError)
        End Try
    End Sub
    Sub Cargamodelo()
        Me.txtProducto.Text = Me.miFam

        ' Each array names one group: label, unit label, min box, max box and legend. It is passed
        ' to saCam with True before that group's values are written.
        Dim listStirn = {"lblVstirn", "lblVstirnU", "txtVstirnMin", "txtVstirnMax", "legVstirn"}
        Dim listVzu = {"lblVzu", "lblVzuU", "txtVzumin", "txtVzumax", "legVzu"}
        Dim listVleck = {"lblVleck", "lblVleckU", "txtVleckmin", "txtVleckmax", "legVleck"}
        Dim listApt = {"lblApt", "lblAptU", "txtAptmin", "txtAptmax", "legApt"}
        Dim listLwa = {"lblLwa", "lblLwaU", "txtLwamin", "txtLwamax", "legLwa"}

        For Each mc As belvovia.controles.mCaja In miCajasList

            ' Under Option Compare Text these cases match regardless of case, so a box named
            ' "txtVzu" still hits "txtVZU". Unmatched names are skipped.
            Select Case mc.Name
                Case "txtVstirn"
                    Me.saCam(listStirn, True)
                    ' "#0.0" keeps one decimal, so 3.14 becomes "3.1".
                    Me.txtVstirnMin.Text = Format(mc.limiteMinimo, "#0.0")
                    Me.txtVstirnMax.Text = Format(mc.limiteMaximo, "#0.0")
                Case "txtVZU"
                    Me.saCam(listVzu, True)
                    ' "#,##0" rounds to a whole number with group separators, so 12345.6 becomes
                    ' "12,346" under an English culture.
                    Me.txtVzuMin.Text = Format(mc.limiteMinimo, "#,##0")
                    Me.txtVzuMax.Text = Format(mc.limiteMaximo, "#,##0")
                Case "txtVleck"
                    Me.saCam(listVleck, True)
                    Me.txtVleckMin.Text = Format(mc.limiteMinimo, "#,##0")
                    Me.txtVleckMax.Text = Format(mc.limiteMaximo, "#,##0")
                Case "txtLWA"
                    Me.saCam(listLwa, True)
                    Me.txtLwaMin.Text = Format(mc.limiteMinimo, "#0")
                    Me.txtLwaMax.Text = Format(mc.limiteMaximo, "#0")
                Case "txtAPT"
                    Me.saCam(listApt, True)
                    Me.txtAptMin.Text = Format(mc.limiteMinimo, "#0")
                    Me.txtAptMax.Text = Format(mc.limiteMaximo, "#0")
            End Select
        Next
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class 'Form
