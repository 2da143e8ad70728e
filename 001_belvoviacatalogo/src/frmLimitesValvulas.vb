' Shows the minimum and maximum limits carried by a list of mCaja boxes for a product family. On
' load the form sets its name, builds the language helper from that name, applies translations,
' then fills the limit fields from the boxes.
Option Compare Text

Public Class frmLimitesValvulas

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected miCajasList As List(Of controles.mCaja)
    Protected miCod As String
    Protected miFam As String
    Protected miAire As String
    Protected listXY As New List(Of String) From {""}

    ''' <summary>
    ''' Chains to the parameterless constructor so InitializeComponent runs before the fields are
    ''' stored; Cargamodelo relies on miCajasList being set here.
    ''' </summary>
    Public Sub New(ByVal combi As List(Of controles.mCaja), ByVal familia As String, Optional ByVal Aire As String = "Z")
        MyClass.New()
        miCajasList = combi
        miFam = familia
        miAire = Aire
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub


    Private Sub frmFicha_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must be set before clsIdiomas is built, since the name is passed to it.
        MyBase.Name = "frmLimites"
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, MyBase.Name)
        Call CargarIdiomas()
        Me.Location = New Point(0, 0)
        Call Cargamodelo()
    End Sub

    Private Sub CargarIdiomas()
        Try
            Call revisaIdioma(Me, idiomaForm.getListadoDT)
            ' Runs after revisaIdioma so the title takes the translated caption.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico" : objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    Public Sub Cargamodelo()
        txtProducto.Text = miFam
        Dim listaVzu() As String = {"lblVzu", "lblVzuU", "txtVzumin", "txtVzumax", "legVzu"}
        Dim listaApt() As String = {"lblApt", "lblAptU", "txtAptmin", "txtAptmax", "legApt"}
        Dim listaLwa() As String = {"lblLwa", "lblLwaU", "txtLwamin", "txtLwamax", "legLwa"}

        For Each cCaja As controles.mCaja In miCajasList
            ' Option Compare Text makes these matches case-insensitive; boxes with other names are
            ' ignored, and a repeated name overwrites the earlier values.
            Select Case cCaja.Name
                Case "txtVZU"
                    saCam(listaVzu, True)
                    ' Under en-US formatting, 12345.6 shows as "12,346"; the "#0" fields below
                    ' would show "12346".
                    txtVzuMin.Text = Format(cCaja.limiteMinimo, "#,##0")
                    txtVzuMax.Text = Format(cCaja.limiteMaximo, "#,##0")
                Case "txtLWA"
                    saCam(listaLwa, True)
                    txtLwaMin.Text = Format(cCaja.limiteMinimo, "#0")
                    txtLwaMax.Text = Format(cCaja.limiteMaximo, "#0")
                Case "txtAPT"
                    saCam(listaApt, True)
                    txtAptMin.Text = Format(cCaja.limiteMinimo, "#0")
                    txtAptMax.Text = Format(cCaja.limiteMaximo, "#0")
            End Select
        Next
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
