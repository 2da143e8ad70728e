' Shows read-only minimum and maximum limits for a product family, taken from a list of mCaja
' entries. The list constructor stores the entries and family name, and Load then runs
' CargarIdiomas and Cargamodelo in turn. Cargamodelo matches each entry's Name to one group of
' controls, passes that group to saCam with True, and writes the limits as formatted text. With
' Option Compare Text, string comparisons here ignore case.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos

Public Class frmLimitesCombi

    Inherits frmBaseA

    ''' <summary>
    ''' Built in Load from superFrm.idioma and the form name, then read by CargarIdiomas.
    ''' </summary>
    Protected idiomaForm As clsIdiomas
#Region "constructor"
    ''' <summary>
    ''' Requires the list constructor; with the parameterless one miCombiList stays Nothing and
    ''' Cargamodelo's loop throws.
    ''' </summary>
    Public Sub New(ByVal combi As List(Of mCaja), ByVal familia As String)

        ' Llamada necesaria para el Diseñador.
        Me.New()

        miCombiList = combi
        miFam = familia

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Variables"

    Protected miCombiList As List(Of mCaja)
    Protected miCod, miFam As String
#End Region

#Region "Formularios"
    Private Sub frmFicha_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set before building clsIdiomas, so the lookup key is "frmLimites" rather than the class
        ' name.
        Me.Name = "frmLimites"
        idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)

        CargarIdiomas()
        Me.Location = New Point(0, 0)
        Cargamodelo()
    End Sub
#End Region

#Region "Idiomas"
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT())
            ' Copies the translated text of miTitulo to the window caption, so this must follow
            ' revisaIdioma.
            Me.Text = miTitulo.Text

        Catch ex As Exception
            ' Any failure in translation is passed to msgError tagged "Tecnico" instead of
            ' stopping the load.
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

#End Region

#Region "Calculo"


    Public Sub Cargamodelo()

        Me.txtProducto.Text = miFam

        ' Each array names the controls for one measure, passed to saCam in the matching case.
        Dim layoutVolZu() As String = {"lblVzu", "lblVzuU", "txtVzumin", "txtVzumax", "legVzuc"}
        Dim layoutVolAb() As String = {"lblVab", "lblVabU", "txtVabmin", "txtVabmax", "legVab"}
        Dim layoutptZu() As String = {"lblAptzu", "lblAptzuU", "txtAptzumin", "txtAptzumax", "legAptzu"}
        Dim layoutptab() As String = {"lblAptab", "lblAptabU", "txtAptabmin", "txtAptabmax", "legAptab"}
        Dim layoutLwa() As String = {"lblLwa", "lblLwaU", "txtLwamin", "txtLwamax", "legLwa"}
        Dim layoutX() As String = {"lblX", "lblXU", "txtXmin", "txtXmax", "legX"}
        Dim layoutVMAX() As String = {"lblVmax", "lblVmaxU", "txtVmaxmin", "txtVmaxmax", "legVmax"}
        Dim layoutATK() As String = {"lblAtoK", "lblAtKU", "txtAtKmin", "txtAtKmax", "legAT"}
        Dim layoutXkr() As String = {"lblXkr", "lblXkrU", "txtXkrmin", "txtXkrmax", "legXkr"}
        Dim layoutI() As String = {"lblI", "txtImin", "txtImax", "legI"}
        Dim layoutTV() As String = {"lblTv", "txtTvmin", "txtTvmax", "legTv"}

        ' Entries whose name matches no case are skipped. A repeated name writes its boxes again,
        ' so the last entry wins.
        For Each scaja As mCaja In miCombiList

            Select Case scaja.Name.ToUpper
                Case "TXTVZU"
                    saCam(layoutVolZu, True)
                    ' "#,##0" rounds to a whole number with the culture's group separator, so
                    ' 12345.6 shows as 12,346 in en-US.
                    txtVzuMin.Text = Format(scaja.limiteMinimo, "#,##0")
                    txtVzuMax.Text = Format(scaja.limiteMaximo, "#,##0")
                Case "TXTVAB"
                    saCam(layoutVolAb, True)
                    txtVabMin.Text = Format(scaja.limiteMinimo, "#,##0")
                    txtVabMax.Text = Format(scaja.limiteMaximo, "#,##0")
                Case "TXTLWAZU"
                    saCam(layoutLwa, True)
                    ' "#0" drops the decimals, so 7.4 shows as 7.
                    txtLwaMin.Text = Format(scaja.limiteMinimo, "#0")
                    txtLwaMax.Text = Format(scaja.limiteMaximo, "#0")
                Case "TXTAPTZU"
                    saCam(layoutptZu, True)
                    txtAptzuMin.Text = Format(scaja.limiteMinimo, "#0")
                    txtAptzuMax.Text = Format(scaja.limiteMaximo, "#0")
                Case "TXTAPTAB"
                    saCam(layoutptab, True)
                    txtAptabMin.Text = Format(scaja.limiteMinimo, "#0")
                    txtAptabMax.Text = Format(scaja.limiteMaximo, "#0")
                Case "TXTX"
                    saCam(layoutX, True)
                    ' "#0.00" keeps two decimals and a leading zero, so 0.5 shows as 0.50.
                    txtXMin.Text = Format(scaja.limiteMinimo, "#0.00")
                    txtXMax.Text = Format(scaja.limiteMaximo, "#0.00")
                Case "TXTVMAX"
                    saCam(layoutVMAX, True)
                    txtVmaxMin.Text = Format(scaja.limiteMinimo, "#0.00")
                    txtVmaxMax.Text = Format(scaja.limiteMaximo, "#0.00")
                Case "TXTATK"
                    saCam(layoutATK, True)
                    txtAtkMin.Text = Format(scaja.limiteMinimo, "#0.0")
                    txtAtkMax.Text = Format(scaja.limiteMaximo, "#0.0")
                Case "TXTXKR"
                    saCam(layoutXkr, True)
                    txtXkrMin.Text = Format(scaja.limiteMinimo, "#0.0")
                    txtXkrMax.Text = Format(scaja.limiteMaximo, "#0.0")
                Case "TXTI"
                    saCam(layoutI, True)
                    txtIMin.Text = Format(scaja.limiteMinimo, "#0.0")
                    txtIMax.Text = Format(scaja.limiteMaximo, "#0.0")
                Case "TXTTV"
                    saCam(layoutTV, True)
                    txtTvMin.Text = Format(scaja.limiteMinimo, "#0.00")
                    txtTvMax.Text = Format(scaja.limiteMaximo, "#0.00")
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Closes the form without changing any limit.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


#End Region
End Class
