' Shows a read-only form of minimum and maximum limits for a product family. The constructor
' stores the list of mCaja entries and the family, and the Load handler fixes the form name,
' builds the language object from it, translates the controls and then calls Cargamodelo.
' Cargamodelo matches each entry by name to a group of controls, passes that group to saCam and
' formats the entry's limits into the group's two text boxes. Option Compare Text makes the `=`
' and Select Case string tests below case-insensitive.
Option Compare Text
Imports belvovia.datos
Imports belvovia.controles
Public Class frmLimitesNew
    Inherits frmBaseA
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected miCajasList As List(Of mCaja)
    Protected miCod As String
    Protected miFam As String
    Protected miAire As String
    ''' <summary>
    ''' Only presence matters here, so repeated family codes have no effect. List.Contains uses
    ''' ordinal comparison, so unlike the `=` tests, a family of "iga" would not match "IGA".
    ''' </summary>
    Protected listXY As List(Of String) = New List(Of String)(New String() {"MINODSA",
"MINODSX",
"4DF",
"DQJSL",
"DQJSL",
"DSX-XXL",
"DSX-XXL-W",
"DQF",
"DHV",
"DAV-F",
"KWB",
"SARSAQ",
"IDA",
"DAV",
"PIL",
"IKA",
"DHV",
"DSCXL",
"IGA"})

    Sub New(combi As List(Of mCaja), familia As String, Optional Aire As String = "Z")
        ' Chaining to the parameterless constructor runs InitializeComponent before the fields are
        ' set.
        Me.New()
        miCajasList = combi
        miFam = familia
        miAire = Aire
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmFicha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The name must be set before clsIdiomas is built, because it is passed as the key for
        ' this form's texts.
        Me.Name = "frmLimites"
        idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(superFrm.idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        Cargamodelo()
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            ' This runs after the translation pass, so the window caption takes the already
            ' translated title text.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            ' objError and msgError are inherited from frmBaseA; any failure in translation is
            ' reported, not rethrown, so loading continues.
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub Cargamodelo()

        'Modelo 
        txtProducto.Text = miFam
        If listXY.Contains(miFam) = True Then
            lblX.Text = "x+y"
        End If

        ' Each array is replaced by the literal assigned below, so these declared sizes do not
        ' limit anything. The last two groups hold four names and have no unit label.
        Dim saVzu(4) As String

        Dim saApt(4) As String
        Dim saLwa(4) As String
        Dim saY(4) As String
        Dim saX(4) As String
        Dim saVmax(4) As String
        Dim saATK(4) As String
        Dim saXkr(4) As String
        Dim saATH(4) As String
        Dim saYh(4) As String
        Dim saCM(3) As String
        Dim saV(3) As String
        'PARTIDA    
        saVzu = {"lblVzu", "lblVzuU", "txtVzumin", "txtVzumax", "legVzu"}
        saApt = {"lblApt", "lblAptU", "txtAptmin", "txtAptmax", "legApt"}
        saLwa = {"lblLwa", "lblLwaU", "txtLwamin", "txtLwamax", "legLwa"}
        saY = {"lblY", "lblYU", "txtYmin", "txtYmax", "legY"}
        saX = {"lblX", "lblXU", "txtXmin", "txtXmax", "legX"}
        saVmax = {"lblVmax", "lblVmaxU", "txtVmaxmin", "txtVmaxmax", "legVmax"}
        saATK = {"lblAtoK", "lblAtKU", "txtAtKmin", "txtAtKmax", "legATK"}
        saXkr = {"lblXkr", "lblXkrU", "txtXkrmin", "txtXkrmax", "legXkr"}
        saATH = {"lblAtoH", "lblAtHU", "txtAtHmin", "txtAtHmax", "legATH"}
        saYh = {"lblYh", "lblYhU", "txtYhmin", "txtYhmax", "legYh"}
        saCM = {"lblI", "txtImin", "txtImax", "legI"}
        saV = {"lblTv", "txtTvmin", "txtTvmax", "legTv"}
        ' miCajasList must have been set by the three-argument constructor; after the
        ' parameterless one it is Nothing and this loop throws.
        For Each mCaja As mCaja In miCajasList

            ' Entries whose name matches no case are skipped, and their controls are left as
            ' designed. Because of Option Compare Text, "TXTVZU" also matches "txtVZU".
            Select Case mCaja.Name
                Case "txtVZU"
                    saCam(saVzu, True)
                    ' "#,##0" rounds to a whole number with group separators, e.g. 12345.6 becomes
                    ' "12,346" under a culture that uses commas.
                    txtVzuMin.Text = Format(mCaja.limiteMinimo, "#,##0")
                    txtVzuMax.Text = Format(mCaja.limiteMaximo, "#,##0")
                Case "txtLWA"
                    saCam(saLwa, True)
                    txtLwaMin.Text = Format(mCaja.limiteMinimo, "#0")
                    txtLwaMax.Text = Format(mCaja.limiteMaximo, "#0")
                Case "txtAPT"
                    saCam(saApt, True)
                    txtAptMin.Text = Format(mCaja.limiteMinimo, "#0")
                    txtAptMax.Text = Format(mCaja.limiteMaximo, "#0")
                Case "txtX"
                    saCam(saX, True)
                    ' "#0.00" keeps two decimals, e.g. 3.456 becomes "3.46" and 0.5 becomes
                    ' "0.50".
                    txtXMin.Text = Format(mCaja.limiteMinimo, "#0.00")
                    txtXMax.Text = Format(mCaja.limiteMaximo, "#0.00")
                Case "txtY"
                    saCam(saY, True)
                    txtYMin.Text = Format(mCaja.limiteMinimo, "#0.00")
                    txtYMax.Text = Format(mCaja.limiteMaximo, "#0.00")
                Case "txtVMAX"
                    saCam(saVmax, True)
                    txtVmaxMin.Text = Format(mCaja.limiteMinimo, "#0.00")
                    txtVmaxMax.Text = Format(mCaja.limiteMaximo, "#0.00")
                Case "txtATK"
                    saCam(saATK, True)

                    txtAtkMin.Text = Format(mCaja.limiteMinimo, "#0.00")
                    txtAtkMax.Text = Format(mCaja.limiteMaximo, "#0.00")

                Case "txtXKR"
                    ' For this family the same control group is relabelled, and its legend text is
                    ' looked up under the "legXR" key.
                    If miFam = "IGA" Then
                        lblXKR.Text = "xR"
                        lblXKR.Text = "xR"
                        legXkr.Text = IdiomaObj("legXR", idiomaForm.getListadoDT)
                    End If
                    saCam(saXkr, True)
                    txtXkrMin.Text = Format(mCaja.limiteMinimo, "#0.00")
                    txtXkrMax.Text = Format(mCaja.limiteMaximo, "#0.00")
                Case "txtATH"
                    saCam(saATH, True)
                    txtAthMin.Text = Format(mCaja.limiteMinimo, "#0.00")
                    txtAthMax.Text = Format(mCaja.limiteMaximo, "#0.00")
                    legATH.Text = legATH.Text
                Case "txtYH"
                    saCam(saYh, True)
                    txtYhMin.Text = Format(mCaja.limiteMinimo, "#0.00")
                    txtYhMax.Text = Format(mCaja.limiteMaximo, "#0.00")
                Case "txtI"
                    saCam(saCM, True)
                    ' "#0.0" keeps one decimal, e.g. 7.25 becomes "7.3" or "7.2" depending on the
                    ' rounding of the value.
                    txtIMin.Text = Format(mCaja.limiteMinimo, "#0.0")
                    txtIMax.Text = Format(mCaja.limiteMaximo, "#0.0")
                Case "txtTV"
                    saCam(saV, True)
                    txtTvMin.Text = Format(mCaja.limiteMinimo, "#0.00")
                    txtTvMax.Text = Format(mCaja.limiteMaximo, "#0.00")


            End Select


        Next


    End Sub

    ''' <summary>
    ''' Closing is the only action; nothing on the form is written back to the entries.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

End Class
