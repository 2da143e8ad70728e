' Shows the minimum and maximum limits that apply to one product family, in a form built on
' frmBase. The parameterised constructor stores the family, a limits table and a hashtable of
' active variables. Load then sets the language and calls Cargamodelo, so that data must be
' supplied before the form is shown. Cargamodelo walks the limits rows and, for each variable
' found in the hashtable, hands its control names to saCam and writes the formatted min and max.
' Option Compare Text makes the Select Case string matches below case-insensitive.
Option Compare Text
Public Class frmLimitesREJ
    Inherits controles.frmBase
    '<---- CODIGO Y DEMAS VARIABLES ---->
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    '<---- CODIGO Y DEMAS VARIABLES ---->
    Protected miLimites As DataTable
    Protected miRej As DataRow
    ''' <summary>
    ''' Initialised so a form built with the parameterless constructor still has a non-null table
    ''' for ContainsKey. Only its keys are ever read.
    ''' </summary>
    Protected miIRej As New Hashtable
    Protected miCod As String
    Protected miFam As String
    Public Sub New(ByVal Rejilla As Hashtable, ByVal familia As String, ByVal limites As DataTable)
        ' Chaining to New() runs InitializeComponent first, so the controls exist before any field
        ' is assigned.
        Me.New()
        miIRej = Rejilla
        miFam = familia
        miLimites = limites
    End Sub
    Public Sub New()
        MyBase.new()

        '---->ESTA LLAMADA ES EXIGIDA POR EL SISTEMA DE DISEÑO
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Me.Name must be set before clsIdiomas is built, because the form name is passed to it as the
    ''' language group.
    ''' </summary>
    Private Sub frmFicha_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---->DECLARAR IDENTIFICADOR DE IDIOMA
        Me.Name = "frmLimites"
        '---->INSTANCIAR VARIABLE DE IDIOMA
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, Me.Name)
        '---->CARGAR EL IDIOMA DE LA FORMA PASANDO EL GRUPO DE IDIOMA DE ESTA FORMA
        CargarIdiomas()
        '---->CARGAR EL TAMAÑO Y LA POSICION DE LA PANTALLA
        Me.Location = New Point(0, 0)

        '---->PONER AQUI LO QUE SE NECESITE CARGAR PARA INICIAR FORMULARIO
        Cargamodelo()
    End Sub

    Private Sub CargarIdiomas()
        Try
            '---->PRIMERO REVISAR EL IDIOMA DE TODOS LOS CONTROLES
            revisaIdioma(Me, idiomaForm.getListadoDT)
            '---->AHORA REVISAR EL IDIOMA DE LA FORMA
            Me.Text = miTitulo.Text
        Catch ex As Exception
            ' Any failure while loading the language is reported through objError with the annex
            ' "Tecnico" rather than thrown.
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)

        End Try

    End Sub


    Public Sub Cargamodelo()
        Me.txtProducto.Text = miFam
        ' With Option Compare Text, "pa" also matches "PA". Families not listed here leave
        ' lblVzu's image unchanged.
        Select Case miFam
            Case "PA", "KG", "AL", "IB", "IB-R", "LK", "BSG", "BSG-S-50"
                ' The first family group gets the image only when miRej is set and its AIRE column
                ' reads "A".
                If Not IsNothing(miRej) Then
                    If miRej("AIRE").ToString = "A" Then Me.lblVzu.Image = My.Resources.Resources.Vab
                End If
            Case "FDW", "FGHV", "RF"
                Me.lblVzu.Image = My.Resources.Resources.Vab
        End Select
        If miFam = "DBB-RR" Then Me.lblX.Text = "x+y"
        ' Each array lists the control names for one limit, handed to saCam with True. AtKL and
        ' AtHL share legAT, and IL and TvL have no unit label.
        Dim VstirnL() As String = {"lblVstirn", "lblVstirnU", "txtVstirnMin", "txtVstirnMax", "legVstirn"}
        Dim VkL() As String = {"lblVk", "lblVkU", "txtVkmin", "txtVkmax", "legVk"}
        Dim LwaL() As String = {"lblLwa", "lblLwaU", "txtLwamin", "txtLwamax", "legLwa"}
        Dim XL() As String = {"lblX", "lblXU", "txtXmin", "txtXmax", "legX"}
        Dim YL() As String = {"lblY", "lblYU", "txtYmin", "txtYmax", "legY"}
        Dim VmaxL() As String = {"lblVmax", "lblVmaxU", "txtVmaxmin", "txtVmaxmax", "legVmax"}
        Dim AtKL() As String = {"lblAtoK", "lblAtKU", "txtAtKmin", "txtAtKmax", "legAT"}
        Dim AtHL() As String = {"lblAtoH", "lblAtHU", "txtAtHmin", "txtAtHmax", "legAT"}
        Dim XkrL() As String = {"lblXkr", "lblXkrU", "txtXkrmin", "txtXkrmax", "legXkr"}
        Dim YhL() As String = {"lblYh", "lblYhU", "txtYhmin", "txtYhmax", "legYh"}
        Dim IL() As String = {"lblI", "txtImin", "txtImax", "legI"}
        Dim TvL() As String = {"lblTv", "txtTvmin", "txtTvmax", "legTv"}
        ' A null miLimites would throw at Rows. Rows whose VAR is not a key in miIRej are skipped.
        ' ContainsKey uses the Hashtable's own comparer, not Option Compare Text.
        For Each fila As DataRow In miLimites.Rows
            If miIRej.ContainsKey(fila("VAR").ToString) Then
                Dim miVar As String = fila("VAR").ToString
                Select Case miVar
                    Case "txtVstirn"
                        MyBase.saCam(VstirnL, True)
                        ' CInt rounds to even, so "12.5" becomes 12 and "2345.6" becomes 2346,
                        ' shown as "2,346". The separator follows the current culture, and
                        ' non-numeric text throws.
                        Me.txtVstirnMin.Text = Format(CInt(fila("MIN").ToString), "#,##0")
                        Me.txtVstirnMax.Text = Format(CInt(fila("MAX").ToString), "#,##0")
                    Case "txtVk"
                        MyBase.saCam(VkL, True)
                        Me.txtVkMin.Text = Format(CInt(fila("MIN").ToString), "#,##0")
                        Me.txtVkMax.Text = Format(CInt(fila("MAX").ToString), "#,##0")
                    ' Vzu and Apt fill their boxes without a saCam call.
                    Case "txtVzu"
                        Me.txtVzuMin.Text = Format(CInt(fila("MIN").ToString), "#,##0")
                        Me.txtVzuMax.Text = Format(CInt(fila("MAX").ToString), "#,##0")
                    Case "txtLwa"
                        MyBase.saCam(LwaL, True)
                        Me.txtLwaMin.Text = Format(CInt(fila("MIN").ToString), "#0")
                        Me.txtLwaMax.Text = Format(CInt(fila("MAX").ToString), "#0")
                    Case "txtApt"
                        Me.txtAptMin.Text = Format(CInt(fila("MIN").ToString), "#0")
                        Me.txtAptMax.Text = Format(CInt(fila("MAX").ToString), "#0")
                    Case "txtX"
                        MyBase.saCam(XL, True)
                        ' For example, MIN "3.456" is shown as "3.46".
                        Me.txtXMin.Text = Format(CDbl(fila("MIN").ToString), "#0.00")
                        Me.txtXMax.Text = Format(CDbl(fila("MAX").ToString), "#0.00")
                    Case "txtY"
                        MyBase.saCam(YL, True)
                        Me.txtYMin.Text = Format(CDbl(fila("MIN").ToString), "#0.00")
                        Me.txtYMax.Text = Format(CDbl(fila("MAX").ToString), "#0.00")
                    Case "txtVmax"
                        MyBase.saCam(VmaxL, True)
                        Me.txtVmaxMin.Text = Format(CDbl(fila("MIN").ToString), "#0.00")
                        Me.txtVmaxMax.Text = Format(CDbl(fila("MAX").ToString), "#0.00")
                    Case "txtAtoH"
                        MyBase.saCam(AtHL, True)
                        Me.txtAthMin.Text = Format(CDbl(fila("MIN").ToString), "#0.0")
                        Me.txtAthMax.Text = Format(CDbl(fila("MAX").ToString), "#0.0")
                        ' The shared legend is placed at y 175 here and at 195 for AtoK. If both
                        ' rows are present, the one later in the table decides.
                        Me.legAT.Location = New Point(Me.legAT.Location.X, 175)
                    Case "txtAtoK"
                        MyBase.saCam(AtKL, True)
                        Me.txtAtkMin.Text = Format(CDbl(fila("MIN").ToString), "#0.0")
                        Me.txtAtkMax.Text = Format(CDbl(fila("MAX").ToString), "#0.0")
                        Me.legAT.Location = New Point(Me.legAT.Location.X, 195)
                    Case "txtXkr"
                        MyBase.saCam(XkrL, True)
                        Me.txtXkrMin.Text = Format(CDbl(fila("MIN").ToString), "#0.0")
                        Me.txtXkrMax.Text = Format(CDbl(fila("MAX").ToString), "#0.0")
                    Case "txtYh"
                        MyBase.saCam(YhL, True)
                        Me.txtYhMin.Text = Format(CDbl(fila("MIN").ToString), "#0.0")
                        Me.txtYhMax.Text = Format(CDbl(fila("MAX").ToString), "#0.0")
                    Case "txtI"
                        MyBase.saCam(IL, True)
                        Me.txtIMin.Text = Format(CDbl(fila("MIN").ToString), "#0.0")
                        Me.txtIMax.Text = Format(CDbl(fila("MAX").ToString), "#0.0")
                    Case "txtTv"
                        MyBase.saCam(TvL, True)
                        Me.txtTvMin.Text = Format(CDbl(fila("MIN").ToString), "#0.00")
                        Me.txtTvMax.Text = Format(CDbl(fila("MAX").ToString), "#0.00")

                End Select
            End If
        Next

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closing leaves the passed table and hashtable untouched. The form only reads them.
        Me.Close()

    End Sub

End Class
