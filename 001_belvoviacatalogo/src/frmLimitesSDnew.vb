' Shows the minimum and maximum limits of a product family's input boxes, with a picture chosen by
' family code. The constructor stores the box list and family, and Load then sets the form's name,
' language texts and position before Cargamodelo sets the product text and image and calls SacaVar
' to fill each limit field. Option Compare Text makes every Select Case string match here
' case-insensitive.
Option Compare Text

Public Class frmLimitesSDnew
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Me.New() runs InitializeComponent first, so the designer controls exist before the list and
    ''' family are stored. Load needs product to be non-null, because SacaVar loops over it.
    ''' </summary>
    Sub New(product As List(Of belvovia.controles.mCaja), familia As String)
        Me.New()
        Me.miCajasList = product
        Me.miFam = familia

    End Sub


    Sub New()
        MyBase.New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Agregue cualquier Inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' The base name is the application type's namespace with every "My" removed, plus "resSD". For
    ''' example, "X.My" becomes "X.resSD".
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager(My.Application.[GetType]().Namespace.Replace("My", "") & "resSD", My.Application.[GetType]().Assembly)

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected miCajasList As List(Of belvovia.controles.mCaja)
    Protected miCod As String
    Protected miFam As String


    Private Sub frmFicha_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' The name is overwritten before it is passed to clsIdiomas, so that call always gets
        ' "frmLimitesSD" whatever the class is called.
        Me.Name = "frmLimitesSD"
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        Cargamodelo()
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT())
            ' The title is copied only after revisaIdioma has gone through the controls.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            ' Any failure in loading the language texts is reported through objError under the
            ' annex "Tecnico" instead of being thrown.
            Me.objError.MsgAnexo = "Tecnico"
            Me.objError.Excepcion = ex
            msgError(Me.objError)
        End Try
    End Sub

    Public Sub Cargamodelo()

        txtProducto.Text = miFam

        ' Matching ignores case, so "mws" picks "MWSKx". Any other family, including Nothing,
        ' falls back to "MWSK".
        Select Case miFam
            Case "MWS", "MWK"
                picProducto.Image = DirectCast(rm.GetObject("MWSKx"), Bitmap)
            Case "MAS", "MAK"
                picProducto.Image = DirectCast(rm.GetObject("MAKSx"), Bitmap)
            Case "RS"
                picProducto.Image = DirectCast(rm.GetObject("RSx"), Bitmap)
            Case Else
                picProducto.Image = DirectCast(rm.GetObject("MWSK"), Bitmap)
        End Select

        SacaVar()

    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.close()

    End Sub

    Public Sub SacaVar()
        Dim _B() As String = {"lblB", "lblB_U", "txtBmin", "txtBmax", "legB"}
        Dim _H() As String = {"lblH", "lblH_U", "txtHmin", "txtHmax", "legH"}
        Dim _L() As String = {"lblL", "lblL_U", "txtLmin", "txtLmax", "legL"}
        Dim _NW() As String = {"lblNW", "lblNW_U", "txtNWmin", "txtNWmax", "legNW"}
        Dim _P() As String = {"lblP", "lblP_U", "legP"}
        Dim _K() As String = {"lblK", "lblK_U", "legK"}
        Dim _Ka() As String = {"lblKa", "legKa"}
        Dim _S() As String = {"lblS", "lblS_U", "legS"}
        ' Boxes are matched by Name, and names not listed are skipped. If a name appears twice,
        ' the later box overwrites the earlier values. "#0" rounds to a whole number, so 12.6
        ' shows as "13".
        For Each ctrl In miCajasList
            Select Case ctrl.Name
                Case "txtB"
                    saCam(_B, True)
                    Me.txtBMin.Text = Format(ctrl.limiteMinimo, "#0")
                    Me.txtBMax.Text = Format(ctrl.limiteMaximo, "#0")
                Case "txtH"
                    saCam(_H, True)
                    Me.txtHMin.Text = Format(ctrl.limiteMinimo, "#0")
                    Me.txtHMax.Text = Format(ctrl.limiteMaximo, "#0")
                Case "txtL"
                    saCam(_L, True)
                    Me.txtLMin.Text = Format(ctrl.limiteMinimo, "#0")
                    Me.txtLMax.Text = Format(ctrl.limiteMaximo, "#0")
                Case "txtNW"
                    saCam(_NW, True)
                    Me.txtNWmin.Text = Format(ctrl.limiteMinimo, "#0")
                    Me.txtNWmax.Text = Format(ctrl.limiteMaximo, "#0")
                ' These four groups are only passed to saCam, and no limit values are written for
                ' them.
                Case "txtK"
                    saCam(_K, True)
                Case "txtP"
                    saCam(_P, True)
                Case "txtKa"
                    saCam(_Ka, True)
                Case "txtS"
                    saCam(_S, True)

                ' "#,##0" adds group separators, so 1234.7 shows as "1,235" (the separator depends
                ' on culture).
                Case "txtVzu"
                    Me.txtVzuMin.Text = Format(ctrl.limiteMinimo, "#,##0")
                    Me.txtVzuMax.Text = Format(ctrl.limiteMaximo, "#,##0")

                Case "txtLwa"
                    Me.txtLwaMin.Text = Format(ctrl.limiteMinimo, "#0")
                    Me.txtLwaMax.Text = Format(ctrl.limiteMaximo, "#0")
                Case "txtApt"
                    Me.txtAptMin.Text = Format(ctrl.limiteMinimo, "#0")
                    Me.txtAptMax.Text = Format(ctrl.limiteMaximo, "#0")
                Case "txtVs"
                    Me.txtVsMin.Text = Format(ctrl.limiteMinimo, "#0")
                    Me.txtVsMax.Text = Format(ctrl.limiteMaximo, "#0")
                ' The "txtVc" box fills the txtVk limit fields.
                Case "txtVc"
                    Me.txtVkMin.Text = Format(ctrl.limiteMinimo, "#0")
                    Me.txtVkMax.Text = Format(ctrl.limiteMaximo, "#0")
            End Select
        Next
    End Sub

End Class
