' Shows the minimum and maximum limits of a set of mCaja controls for one product family. The
' caller passes the controls and the family name to the two-argument constructor. On Load the form
' sets its own name, builds the clsIdiomas object from it, applies the labels, moves itself to the
' top-left corner and then runs Cargamodelo. Cargamodelo writes the family to txtProducto and
' fills one min/max row for each control whose name it recognises.
Option Compare Text

Public Class frmLimitesAudix
    Inherits controles.frmBaseA
#Region "VARIABLES"
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected miAudixList As List(Of controles.mCaja)
    Protected miCod As String
    Protected miFam As String
    Public Sub New(ByVal Audix As List(Of controles.mCaja), ByVal familia As String)
        ' Me.New() runs InitializeComponent first, so the designer controls exist before the list
        ' and family are stored.
        Me.New()

        miAudixList = Audix
        miFam = familia
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region
#Region "FORMULARIO"
    Private Sub frmFicha_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The name must be set before clsIdiomas is built, because clsIdiomas takes it as an
        ' argument.
        Me.Name = "frmLimites"
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
        ' CargarIdiomas depends on idiomaForm, so this call has to follow its creation.
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        Cargamodelo()
    End Sub
    'Las etiquetas del formulario
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT())
            ' The window title is copied from miTitulo only after revisaIdioma has run, so the
            ' title picks up the translated text.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub Cargamodelo()
        txtProducto.Text = miFam
        ' Each array holds one quantity's label, unit label, min box, max box and legend names, in
        ' that order, and is passed with True to saCam.
        Dim vzu() As String = {"lblVzu", "lblVzuU", "txtVzumin", "txtVzumax", "legVzuc"}
        Dim vab() As String = {"lblVab", "lblVabU", "txtVabmin", "txtVabmax", "legVab"}
        Dim aptzu() As String = {"lblAptzu", "lblAptzuU", "txtAptzumin", "txtAptzumax", "legAptzu"}
        Dim aptab() As String = {"lblAptab", "lblAptabU", "txtAptabmin", "txtAptabmax", "legAptab"}
        Dim lwa() As String = {"lblLwa", "lblLwaU", "txtLwamin", "txtLwamax", "legLwa"}
        Dim lwazu() As String = {"lblLwazu", "lblLwazuU", "txtLwazumin", "txtLwazumax", "legLwazu"}
        Dim lwaab() As String = {"lblLwaab", "lblLwaabU", "txtLwaabmin", "txtLwaabmax", "legLwaab"}

        ' This loop needs the list constructor: with New() alone, miAudixList is Nothing and For
        ' Each throws. Controls with any other name are skipped.
        For Each mCaj As controles.mCaja In miAudixList
            Select Case mCaj.Name.ToUpper()
                Case "TXTVZU"
                    saCam(vzu, True)
                    ' "#,##0" rounds to a whole number and adds thousands separators. For example,
                    ' 12345.6 becomes "12,346" in en-US.
                    txtVzuMin.Text = Format(mCaj.limiteMinimo, "#,##0")
                    txtVzuMax.Text = Format(mCaj.limiteMaximo, "#,##0")
                Case "TXTVAB"
                    saCam(vab, True)
                    txtVabMin.Text = Format(mCaj.limiteMinimo, "#,##0")
                    txtVabMax.Text = Format(mCaj.limiteMaximo, "#,##0")
                Case "TXTAPTZU"
                    saCam(aptzu, True)
                    ' "#0" rounds to a whole number with no grouping. For example, 12345.6 becomes
                    ' "12346".
                    txtAptzuMin.Text = Format(mCaj.limiteMinimo, "#0")
                    txtAptzuMax.Text = Format(mCaj.limiteMaximo, "#0")
                Case "TXTAPTAB"
                    saCam(aptab, True)
                    txtAptabMin.Text = Format(mCaj.limiteMinimo, "#0")
                    txtAptabMax.Text = Format(mCaj.limiteMaximo, "#0")
                Case "TXTLWAZU"
                    saCam(lwazu, True)
                    txtLwazuMin.Text = Format(mCaj.limiteMinimo, "#0")
                    txtLwazuMax.Text = Format(mCaj.limiteMaximo, "#0")
                Case "TXTLWAAB"
                    saCam(lwaab, True)
                    txtLwaabMin.Text = Format(mCaj.limiteMinimo, "#0")
                    txtLwaabMax.Text = Format(mCaj.limiteMaximo, "#0")
                Case "TXTLWA"
                    saCam(lwa, True)
                    txtLwaMin.Text = Format(mCaj.limiteMinimo, "#0")
                    txtLwaMax.Text = Format(mCaj.limiteMaximo, "#0")
            End Select
        Next
    End Sub

#End Region

#Region "EVENTOS CONTROLES"
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region
End Class
