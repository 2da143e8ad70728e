' Displays the minimum and maximum limits of a product family; the family code, a hashtable of
' variable names and a table of limit rows all come in through the constructor. On load the form
' is renamed, a language helper is built from that name, translations are applied and only then
' are the controls filled. Filling walks every limit row, keeps those whose VAR value is a key of
' the hashtable, and writes MIN and MAX into that variable's text boxes with a per-variable number
' format. The family code also chooses the lblVzu picture and whether lblX reads "x+y".
Option Compare Text

Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos

Public Class frmLimitesDif

#Region "Variables"
    ' idioma
    Protected idiomaForm As clsIdiomas

    ' Datos
    Protected miLimites As DataTable
    ''' <summary>
    ''' Read only for its AIRE column when the family is in the second Case list of Cargamodelo;
    ''' while it is Nothing that branch leaves the picture unchanged.
    ''' </summary>
    Protected miDif As DataRow
    ''' <summary>
    ''' Only the keys are used: each is matched against a row's VAR value. Hashtable lookups use the
    ''' key's own equality, so they stay case-sensitive despite Option Compare Text.
    ''' </summary>
    Protected miIDif As New Collections.Hashtable
    Protected miCod, miFam As String


#End Region

#Region "constructores"

    Public Sub New(ByVal difusor As Collections.Hashtable, ByVal familia As String, ByVal limites As DataTable)
        ' Runs the parameterless constructor first, so InitializeComponent has built the controls
        ' before the fields are set. The passed hashtable replaces the empty one created at
        ' declaration; passing Nothing makes ContainsKey throw in Cargamodelo.
        MyClass.New()

        miIDif = difusor
        miFam = familia
        miLimites = limites

    End Sub


    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()

        'Añadir cualquier inicialización después de la llamada a 'InitializeComponent()'.

    End Sub


#End Region


#Region "Carga de la Form"

    Private Sub frmFicha_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set before clsIdiomas is built, so the language lookup uses "frmLimites" rather than the
        ' class name.
        Me.Name = "frmLimites"
        idiomaForm = New clsIdiomas(idioma, Me.Name)

        ' idioma
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        ' Runs outside the Try in CargarIdiomas, so a failed translation is reported and loading
        ' still goes on to fill the limits.
        Cargamodelo()

    End Sub

#End Region

#Region "metodos"

    Private Sub CargarIdiomas()
        Try
            ' idioma
            revisaIdioma(Me, idiomaForm.getListadoDT)
            ' Copied after revisaIdioma, so the caption gets whatever text that call leaves on
            ' miTitulo.
            Me.Text = miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            ' The exception is reported and not rethrown.
            msgError(objError)
        End Try
    End Sub
    Public Sub Cargamodelo()
        Me.txtProducto.Text = miFam

        ' Under Option Compare Text these family matches ignore case, so "abla" also selects the
        ' first picture.
        Select Case miFam
            Case "ABLA"
                lblVzu.Image = My.Resources.Vab
            Case "DQJ", "DQF", "PIL", "DSX", "DSC", "4DE", "4DF", "DO-SR", "KWB", "DAV", "DAV-F", "IDA", "SIA", "DQJA", "DHV"
                If miDif Is Nothing = False Then
                    If miDif("AIRE").ToString = "A" Then
                        lblVzu.Image = My.Resources.Vab
                    End If
                End If

        End Select

        ' Same case-insensitive comparison. DQF, DHV, KWB, IDA, DAV, DAV-F, SIA and PIL are in
        ' both lists, so they can get the picture and the "x+y" label together.
        If miFam = "DSX-XXL" _
            Or miFam = "DSX-XXL-W" _
            Or miFam = "DQF" _
            Or miFam = "DHV" _
            Or miFam = "KWB" _
            Or miFam = "SARSAQ" _
            Or miFam = "IKA" _
            Or miFam = "IDA" _
            Or miFam = "DAV" _
            Or miFam = "DAV-F" _
            Or miFam = "SIA" _
            Or miFam = "PIL" _
            Or miFam = "MINODSA" Then
            lblX.Text = "x+y"
        End If
        ' Each array names the controls of one limit line and goes to saCam with True before that
        ' line's values are written; the AtoK and AtoH groups share legAT.
        Dim camLwa() As String = {"lblLwa", "lblLwaU", "txtLwamin", "txtLwamax", "legLwa"}
        Dim camX() As String = {"lblX", "lblXU", "txtXmin", "txtXmax", "legX"}
        Dim camY() As String = {"lblY", "lblYU", "txtYmin", "txtYmax", "legY"}
        Dim camVma() As String = {"lblVmax", "lblVmaxU", "txtVmaxmin", "txtVmaxmax", "legVmax"}
        Dim camATk() As String = {"lblAtoK", "lblAtKU", "txtAtKmin", "txtAtKmax", "legAT"}
        Dim camATh() As String = {"lblAtoH", "lblAtHU", "txtAtHmin", "txtAtHmax", "legAT"}
        Dim camXkr() As String = {"lblXkr", "lblXkrU", "txtXkrmin", "txtXkrmax", "legXkr"}
        Dim camYh() As String = {"lblYh", "lblYhU", "txtYhmin", "txtYhmax", "legYh"}
        Dim camI() As String = {"lblI", "txtImin", "txtImax", "legI"}
        Dim camTv() As String = {"lblTv", "txtTvmin", "txtTvmax", "legTv"}
        Dim camXa() As String = {"lblXa", "lblXaU", "txtXaMin", "txtXaMax", "legXa"}
        Dim camEH() As String = {"lblEH", "lblEHU", "txtEHmin", "txtEHmax", "legEH"}

        ' Rows whose VAR is not a hashtable key, or not one of the names below, are skipped. A MIN
        ' or MAX that is DBNull becomes "", and CInt or CDbl then throws, with no Try in this
        ' method.
        For Each miLim As DataRow In miLimites.Rows
            If miIDif.ContainsKey(miLim("VAR").ToString) Then
                Select Case miLim("VAR").ToString
                    Case "txtVzu"
                        ' CInt rounds before formatting, so "12345.6" shows as "12,346", with the
                        ' separators of the current culture.
                        txtVzuMin.Text = Format(CInt(miLim("MIN").ToString), "#,##0")
                        txtVzuMax.Text = Format(CInt(miLim("MAX").ToString), "#,##0")
                    Case "txtLwa"
                        saCam(camLwa, True)
                        txtLwaMin.Text = Format(CInt(miLim("MIN").ToString), "#0")
                        txtLwaMax.Text = Format(CInt(miLim("MAX").ToString), "#0")
                    ' Unlike the other lines, Vzu and Apt call no saCam.
                    Case "txtApt"
                        txtAptMin.Text = Format(CInt(miLim("MIN").ToString), "#0")
                        txtAptMax.Text = Format(CInt(miLim("MAX").ToString), "#0")
                    Case "txtX"
                        saCam(camX, True)
                        ' "#0.00" always keeps two decimals: 2.5 shows as "2.50" and 0.125 as
                        ' "0.13".
                        txtXMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.00")
                        txtXMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.00")
                    Case "txtY"
                        saCam(camY, True)
                        txtYMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.00")
                        txtYMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.00")
                    Case "txtVmax"
                        saCam(camVma, True)
                        txtVmaxMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.00")
                        txtVmaxMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.00")
                    Case "txtAtoH"
                        saCam(camATh, True)
                        txtAthMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.0")
                        txtAthMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.0")
                        ' The shared legend moves to y = 165 here and to y = 195 for AtoK; if both
                        ' rows exist, the one read later decides its place.
                        legAT.Location = New Point(legAT.Location.X, 165)
                    Case "txtAtoK"
                        saCam(camATk, True)
                        txtAtkMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.0")
                        txtAtkMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.0")
                        legAT.Location = New Point(legAT.Location.X, 195)
                    Case "txtXkr"
                        saCam(camXkr, True)
                        txtXkrMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.0")
                        txtXkrMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.0")
                    Case "txtYh"
                        saCam(camYh, True)
                        txtYhMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.0")
                        txtYhMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.0")
                    Case "txtI"
                        saCam(camI, True)
                        txtIMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.0")
                        txtIMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.0")
                    Case "txtTv"
                        saCam(camTv, True)
                        txtTvMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.00")
                        txtTvMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.00")
                    Case "txtXa"
                        saCam(camXa, True)
                        txtXaMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.00")
                        txtXaMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.00")
                    Case "txtEH"
                        saCam(camEH, True)
                        txtEHMin.Text = Format(CDbl(miLim("MIN").ToString), "#0.00")
                        txtEHMax.Text = Format(CDbl(miLim("MAX").ToString), "#0.00")
                End Select
            End If
        Next

    End Sub

#End Region

#Region "eventos"


    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closing the form is all the exit button does.
        Me.Close()
    End Sub

#End Region

End Class
