' Shows the minimum and maximum limits of a set of input boxes handed in by the caller, filling
' one labelled row per recognised box. The second constructor stores the box list, the family name
' and an air flag. The Load handler then sets the form name, builds the language object keyed on
' that name, translates the captions, places the form at the origin and calls Cargamodelo.
' Cargamodelo matches each box by name, passes that row's control names to saCam with True, and
' writes both limits with a format suited to that quantity. Option Compare Text makes the = and
' Select Case string tests here case-insensitive.
Option Compare Text

Imports belvovia.datos
Imports belvovia.datos.Clases.PIM

Public Class frmLimitesRejilla
    Inherits belvovia.controles.frmBaseA
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected miCajasList As List(Of belvovia.controles.mCaja)
    Protected miCod, miFam, miAire As String
    ''' <summary>
    ''' Contains uses ordinal equality and ignores Option Compare; as initialised, only an empty
    ''' family name switches the X caption to "x+y".
    ''' </summary>
    Protected listXY As List(Of String) = New List(Of String) From {""}

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Aire defaults to "Z", which selects the VZU image in Cargamodelo.
    ''' </summary>
    Sub New(combi As List(Of belvovia.controles.mCaja), familia As String, Optional Aire As String = "Z")
        ' Llamada necesaria para el diseñador.
        Me.New()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        miCajasList = combi
        miFam = familia
        miAire = Aire
    End Sub

    Private Sub frmFicha_Load(ByVal sender As Object,
                              ByVal e As System.EventArgs) _
        Handles Me.Load
        ' The name must be set before the language object is built, because it is passed as its
        ' key; CargarIdiomas needs that object.
        Me.Name = "frmLimites"

        idiomaForm =
            New belvovia.datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma,
                                                          Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)

        Cargamodelo()

    End Sub

    Private Sub CargarIdiomas()
        Try
            Me.revisaIdioma(
                Me,
                idiomaForm.getListadoDT)
            ' The window caption is copied from miTitulo after translation, so it follows the
            ' chosen language.
            Me.Text = miTitulo.Text
            ' Runs after translation, so the suffix is added to the translated legend; legend text
            ' without "x H" stays unchanged.
            legVstirn.Text = legVstirn.Text.Replace("x H", "x H-80")
        Catch ex As Exception
            ' Any translation failure is reported through the shared error object instead of
            ' stopping the load.
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub Cargamodelo()
        txtProducto.Text = miFam
        ' Because of Option Compare Text, a lowercase "z" also selects the VZU image.
        lblVzu.Image = If(miAire = "Z", My.Resources.VZU, My.Resources.Vab)
        If listXY.Contains(miFam) Then
            lblX.Text = "x+y"
        End If
        Dim ver1() As String = {"lblVstirn", "lblVstirnU", "txtVstirnMin", "txtVstirnMax", "legVstirn"}
        Dim ver11() As String = {"lblVk", "lblVkU", "txtVkmin", "txtVkmax", "legVk"}
        Dim ver2() As String = {"lblVzu", "lblVzuU", "txtVzumin", "txtVzumax", "legVzu"}
        Dim ver3() As String = {"lblApt", "lblAptU", "txtAptmin", "txtAptmax", "legApt"}
        Dim ver4() As String = {"lblLwa", "lblLwaU", "txtLwamin", "txtLwamax", "legLwa"}
        Dim ver5() As String = {"lblY", "lblYU", "txtYmin", "txtYmax", "legY"}
        Dim ver6() As String = {"lblX", "lblXU", "txtXmin", "txtXmax", "legX"}
        Dim ver7() As String = {"lblVmax", "lblVmaxU", "txtVmaxmin", "txtVmaxmax", "legVmax"}
        Dim ver8() As String = {"lblAtoK", "lblAtKU", "txtAtKmin", "txtAtKmax", "legAT"}
        Dim ver9() As String = {"lblXkr", "lblXkrU", "txtXkrmin", "txtXkrmax", "legXkr"}
        Dim ver10() As String = {"lblAtoH", "lblAtHU", "txtAtHmin", "txtAtHmax", "legATH"}
        Dim ver13() As String = {"lblYh", "lblYhU", "txtYhmin", "txtYhmax", "legYh"}
        ' These two groups have four names because their rows have no unit label.
        Dim ver12() As String = {"lblI", "txtImin", "txtImax", "legI"}
        Dim ver14() As String = {"lblTv", "txtTvmin", "txtTvmax", "legTv"}
        ' miCajasList is set only by the second constructor; with the parameterless one it is
        ' Nothing and this loop throws.
        For Each m As belvovia.controles.mCaja In miCajasList
            ' Boxes with other names are skipped; a repeated name rewrites the same row, so the
            ' last one wins.
            Select Case m.Name
                Case "txtVstirn"
                    saCam(ver1, True)
                    ' "#,##0" rounds to a whole number with grouping, e.g. 12345.6 gives "12,346"
                    ' in a culture that groups with commas.
                    txtVstirnMin.Text = Format(m.limiteMinimo, "#,##0")
                    txtVstirnMax.Text = Format(m.limiteMaximo, "#,##0")
                Case "txtVk"
                    saCam(ver11, True)
                    txtVkMin.Text = Format(m.limiteMinimo, "#,##0")
                    txtVkMax.Text = Format(m.limiteMaximo, "#,##0")
                Case "txtVZU"
                    saCam(ver2, True)
                    txtVzuMin.Text = Format(m.limiteMinimo, "#,##0")
                    txtVzuMax.Text = Format(m.limiteMaximo, "#,##0")
                Case "txtLWA"
                    saCam(ver4, True)
                    txtLwaMin.Text = Format(m.limiteMinimo, "#0")
                    txtLwaMax.Text = Format(m.limiteMaximo, "#0")
                Case "txtAPT"
                    saCam(ver3, True)
                    txtAptMin.Text = Format(m.limiteMinimo, "#0")
                    txtAptMax.Text = Format(m.limiteMaximo, "#0")
                Case "txtX"
                    saCam(ver6, True)
                    ' "#0.00" always keeps two decimals and a leading digit, e.g. 0.5 gives
                    ' "0.50".
                    txtXMin.Text = Format(m.limiteMinimo, "#0.00")
                    txtXMax.Text = Format(m.limiteMaximo, "#0.00")
                Case "txtY"
                    saCam(ver5, True)
                    txtYMin.Text = Format(m.limiteMinimo, "#0.00")
                    txtYMax.Text = Format(m.limiteMaximo, "#0.00")
                Case "txtVMAX"
                    saCam(ver7, True)
                    txtVmaxMin.Text = Format(m.limiteMinimo, "#0.00")
                    txtVmaxMax.Text = Format(m.limiteMaximo, "#0.00")
                Case "txtATK"
                    saCam(ver8, True)
                    txtAtkMin.Text = Format(m.limiteMinimo, "#0.00")
                    txtAtkMax.Text = Format(m.limiteMaximo, "#0.00")
                Case "txtXKR"
                    saCam(ver9, True)
                    txtXkrMin.Text = Format(m.limiteMinimo, "#0.00")
                    txtXkrMax.Text = Format(m.limiteMaximo, "#0.00")
                Case "txtATH"
                    saCam(ver10, True)
                    txtAthMin.Text = Format(m.limiteMinimo, "#0.00")
                    txtAthMax.Text = Format(m.limiteMaximo, "#0.00")
                    ' This row reuses the legend already on the AT row.
                    legATH.Text = legAT.Text
                Case "txtYH"
                    saCam(ver13, True)
                    txtYhMin.Text = Format(m.limiteMinimo, "#0.00")
                    txtYhMax.Text = Format(m.limiteMaximo, "#0.00")
                Case "txtI"
                    saCam(ver12, True)
                    ' One decimal only, e.g. 3.14 gives "3.1".
                    txtIMin.Text = Format(m.limiteMinimo, "#0.0")
                    txtIMax.Text = Format(m.limiteMaximo, "#0.0")
                Case "txtTV"
                    saCam(ver14, True)
                    txtTvMin.Text = Format(m.limiteMinimo, "#0.00")
                    txtTvMax.Text = Format(m.limiteMaximo, "#0.00")
            End Select
        Next

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object,
                              ByVal e As System.EventArgs) _
        Handles btnExit.Click
        ' Closing only dismisses the form; the limits are not written back anywhere.
        Me.Close()
    End Sub


End Class
