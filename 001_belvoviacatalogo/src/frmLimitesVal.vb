' Displays, for one product family, the minimum and maximum of each variable in a limits table
' whose name is also a key of a caller-supplied hashtable. The parameterized constructor stores
' the hashtable, family and table. The Load handler then names the form, builds the translation
' object from that name, translates the controls and calls Cargamodelo, which fills the family
' caption, image and value boxes. The panel Paint handler draws alternating stripes behind the
' values. Option Compare Text makes the = and Select Case matches on family and variable names
' ignore case.
Option Compare Text
Imports System.Data
Imports System.Drawing.Drawing2D
Imports belvovia.calculadora.Aplicacion
Imports belvovia.datos.Config
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos.clsIdiomas
Imports belvovia.datos.Aplicacion.Grupos.clsGrupo
Imports belvovia.datos.Aplicacion.Paises.clsPais
Imports belvovia.datos.Aplicacion.Paises.clsPaises
Imports belvovia.catalogo.clases

Partial Public Class frmLimitesVal

  Inherits controles.frmBase

  'A---------------------------------------------------------- Dimensionamientos ----------------------------------------------------------A 

#Region "Dimensionamientos" 

  Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
  Protected miLimites As DataTable
  Protected miDif As DataRow
  ''' <summary>
  ''' Holds the VAR names to show; Hashtable.ContainsKey compares keys case-sensitively, unlike the
  ''' Select Case in Cargamodelo.
  ''' </summary>
  Protected miIDif As New Hashtable
  Protected miCod As String
  Protected miFam As String
#End Region

#Region "Propiedades Animar"
  'A--------------------------------------------------------- New ------------------------------------------------------------A 
#Region "New"
  Public Sub New(ByVal difusor As Hashtable, ByVal familia As String, ByVal limites As DataTable)
    ' Runs InitializeComponent first so the controls exist before the fields are set; when only
    ' the parameterless constructor is used, miLimites stays Nothing and the For Each in
    ' Cargamodelo throws during Load.
    MyClass.New()
    Me.miIDif = difusor
    Me.miFam = familia
    Me.miLimites = limites

  End Sub

  Public Sub New()
    MyBase.New()
    'Llamada necesaria para el Diseñador de Windows Forms.
    InitializeComponent()

  End Sub
#End Region

#End Region

  'A-------------------------------------------------------- Configuracion --------------------------------------------------------A 

  Private Sub frmFicha_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Must be set before the next line, because clsIdiomas receives Me.Name.
    Name = "frmLimites"
    Me.idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)

    CargarIdiomas()
    Me.Location = New Point(0, 0)
    ' Runs after the language pass, so the texts it writes are applied last.
    Cargamodelo()

  End Sub

  Private Sub CargarIdiomas()
    Try
      Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT())
      ' The window caption copies miTitulo after translation.
      Me.Text = Me.miTitulo.Text
    Catch ex As Exception
      ' A failure is reported through msgError, and Load still goes on to Cargamodelo.
      objError.MsgAnexo = "Tecnico"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try

  End Sub


  Private Sub pnValores_Paint(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.PaintEventArgs) _
      Handles pnValores.Paint
    ' Splits the panel into 12 bands and fills the odd ones; with Height 240, i=1 fills y 20 to 40
    ' and i=3 fills 60 to 80, with lines at 20, 40 and on to 240.
    Dim i As Integer
    For i = 1 To 12
      If i Mod 2 <> 0 Then
        e.Graphics.FillRectangle(Brushes.WhiteSmoke, New Rectangle(0, CInt(sender.Height / 12 * i), CInt(sender.Width), CInt(sender.Height / 12)))
      End If

      Using lapiz As New Pen(Color.LightGray, 1)
        e.Graphics.DrawLine(lapiz, New Point(0, CInt(sender.Height / 12 * i)), New Point(sender.Width, CInt(sender.Height / 12 * i)))
      End Using
    Next i
    ' Width-1 and Height-1 keep the right and bottom edges inside the client area.
    Using borde As New Pen(Color.Gray, 1)
      e.Graphics.DrawRectangle(borde, New Rectangle(0, 0, sender.Width - 1, sender.Height - 1))
    End Using

  End Sub

#Region "Animar"

  Public Sub Cargamodelo()

    Dim labelsX() As String
    Dim labelsY() As String
    Dim labelsVmax() As String
    Dim labelsAT() As String
    Dim labelsATH() As String
    Dim labelsxkr() As String
    Dim labelsyh() As String
    Dim labelsI() As String
    Dim labelsTV() As String
    txtProducto.Text = miFam
    Select Case miFam
      Case "ABLA"
        Me.lblVzu.Image = My.Resources.Vab
      Case "DQJ", "DQF", "PIL", "DSX", "DSC", "4DE", "4DF", "DO-SR", "KWB"
        ' Reads the field miDif, not the loop variable below, and swaps the image only when its
        ' AIRE column is "A".
        If Not IsNothing(miDif) Then
          If miDif("AIRE").ToString = "A" Then
            Me.lblVzu.Image = My.Resources.Vab
          End If

        End If
    End Select
    If miFam = "DSX-XXL" Or miFam = "DSX-XXL-W" Or miFam = "DQF" Or miFam = "KWB" Then
      lblX.Text = "x+y"
    End If
    labelsX = New String() {"lblX", "lblXU", "txtXmin", "txtXmax", "legX"}
    labelsY = New String() {"lblY", "lblYU", "txtYmin", "txtYmax", "legY"}
    labelsVmax = New String() {"lblVmax", "lblVmaxU", "txtVmaxmin", "txtVmaxmax", "legVmax"}
    labelsAT = New String() {"lblAtoK", "lblAtKU", "txtAtKmin", "txtAtKmax", "legAT"}
    labelsATH = New String() {"lblAtoH", "lblAtHU", "txtAtHmin", "txtAtHmax", "legAT"}
    labelsxkr = New String() {"lblXkr", "lblXkrU", "txtXkrmin", "txtXkrmax", "legXkr"}
    labelsyh = New String() {"lblYh", "lblYhU", "txtYhmin", "txtYhmax", "legYh"}
    labelsI = New String() {"lblI", "txtImin", "txtImax", "legI"}
    labelsTV = New String() {"lblTv", "txtTvmin", "txtTvmax", "legTv"}

    ' The loop variable is local and hides the field miDif, so the field is left unchanged; rows
    ' whose VAR is not a key are skipped.
    For Each miDif As DataRow In miLimites.Rows
      If Me.miIDif.ContainsKey(miDif("VAR").ToString) Then
        Select Case miDif("VAR").ToString
          Case "txtVzu"
            ' CInt rounds the text to the nearest integer, with halves going to even; 12345.6
            ' becomes 12346 and shows as "12,346" with the culture's separator. An empty or DBNull
            ' value gives "", which makes CInt throw, and nothing here catches it.
            Me.txtVzuMin.Text = Format(CInt(miDif("MIN").ToString), "#,##0")
            Me.txtVzuMax.Text = Format(CInt(miDif("MAX").ToString), "#,##0")
          Case "txtLwa"
            Me.txtLwaMin.Text = Format(CInt(miDif("MIN").ToString), "#0")
            Me.txtLwaMax.Text = Format(CInt(miDif("MAX").ToString), "#0")
          Case "txtApt"
            Me.txtAptMin.Text = Format(CInt(miDif("MIN").ToString), "#0")
            Me.txtAptMax.Text = Format(CInt(miDif("MAX").ToString), "#0")
          Case "txtX"
            saCam(labelsX, True)
            ' CDbl keeps the decimals; "#0.00" shows 0.456 as "0.46" and 5 as "5.00".
            Me.txtXMin.Text = Format(CDbl(miDif("MIN").ToString), "#0.00")
            Me.txtXMax.Text = Format(CDbl(miDif("MAX").ToString), "#0.00")
          Case "txtY"
            saCam(labelsY, True)
            Me.txtYMin.Text = Format(CDbl(miDif("MIN").ToString), "#0.00")
            Me.txtYMax.Text = Format(CDbl(miDif("MAX").ToString), "#0.00")

          Case "txtVmax"
            saCam(labelsVmax, True)
            Me.txtVmaxMin.Text = Format(CDbl(miDif("MIN").ToString), "#0.00")
            Me.txtVmaxMax.Text = Format(CDbl(miDif("MAX").ToString), "#0.00")

          Case "txtAtoH"
            saCam(labelsATH, True)
            ' One decimal place here, so 12.34 shows as "12.3".
            Me.txtAthMin.Text = Format(CDbl(miDif("MIN").ToString), "#0.0")
            Me.txtAthMax.Text = Format(CDbl(miDif("MAX").ToString), "#0.0")

          Case "txtAtoK"
            saCam(labelsAT, True)
            Me.txtAtkMin.Text = Format(CDbl(miDif("MIN").ToString), "#0.0")
            Me.txtAtkMax.Text = Format(CDbl(miDif("MAX").ToString), "#0.0")
          Case "txtXkr"
            saCam(labelsxkr, True)
            Me.txtXkrMin.Text = Format(CDbl(miDif("MIN").ToString), "#0.0")
            Me.txtXkrMax.Text = Format(CDbl(miDif("MAX").ToString), "#0.0")
          Case "txtYh"
            saCam(labelsyh, True)
            Me.txtYhMin.Text = Format(CDbl(miDif("MIN").ToString), "#0.0")
            Me.txtYhMax.Text = Format(CDbl(miDif("MAX").ToString), "#0.0")
          ' A keyed VAR that matches none of these cases sets nothing.
          Case "txtI"
            saCam(labelsI, True)
            Me.txtIMin.Text = Format(CDbl(miDif("MIN").ToString), "#0.0")
            Me.txtIMax.Text = Format(CDbl(miDif("MAX").ToString), "#0.0")
          Case "txtTv"
            saCam(labelsTV, True)
            Me.txtTvMin.Text = Format(CDbl(miDif("MIN").ToString), "#0.00")
            Me.txtTvMax.Text = Format(CDbl(miDif("MAX").ToString), "#0.00")


        End Select

      End If

    Next

  End Sub

#End Region


  Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
    ' Closes the form and fills nothing back into the caller's table or hashtable.
    Me.Close()
  End Sub

End Class
