' Displays the minimum and maximum limits for one product family in a read-only form. The
' constructor stores a key table, the family code and a limits table; on Load the form translates
' its captions, adjusts the size legend to the family and then fills the limit boxes. Only limit
' rows whose VAR key is in the key table are shown. With Option Compare Text, the family, language
' and VAR comparisons ignore case, but Hashtable.ContainsKey and String.Replace do not.
Option Compare Text

Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Configuracion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Aplicacion

Public Class frmLimitesOBT
    Inherits belvovia.controles.frmBase

    Protected idiomaForm As clsIdiomas
    Protected miLimites As DataTable
    Protected miObt As DataRow
    ''' <summary>
    ''' Only the keys are used: they name the VAR rows to display, and the values are never read.
    ''' </summary>
    Protected miIObt As New Hashtable

    Protected miCod As String
    Protected miFam As String
    Public Sub New(ByVal Obturador As Hashtable, ByVal familia As String, ByVal limites As DataTable)

        ' Chaining to the designer constructor builds the controls before the fields are stored;
        ' Load reads the fields afterwards.
        Me.New()

        'Dentro de New después de InitializeComponent()
        miIObt = Obturador
        miFam = familia
        miLimites = limites
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmFicha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Name = "frmLimites"
        ' Name must be set before this call because the language lookup is keyed by it.
        idiomaForm = New clsIdiomas(idioma, Me.Name)
        Call CargarIdiomas()
        Me.Location = New System.Drawing.Point(0, 0)
        Cargamodelo()
    End Sub
    Private Sub CargarIdiomas()

        Try

            Call revisaIdioma(Me, idiomaForm.getListadoDT)
            ' The caption is copied from miTitulo after translation, so the window title follows
            ' the active language.
            Me.Text = miTitulo.Text

            ' Each language uses its own width letter, so each branch looks for a different legend
            ' token. For example, English with family ALA turns "W x H" into "(W-12) x (H-52)". An
            ' unknown family, or a legend without the exact token, leaves the text unchanged.
            Select Case idioma
                Case "EN"
                    If miFam = "ALA-S" Then
                        legVstirn.Text = legVstirn.Text.Replace("W x H", "W x (H-80)")
                    ElseIf miFam = "ALA" Then
                        legVstirn.Text = legVstirn.Text.Replace("W x H", "(W-12) x (H-52)")
                    ElseIf miFam = "ALA-SO" Then
                        legVstirn.Text = legVstirn.Text.Replace("W x H", "(W-25) x (H-51)")
                    ElseIf miFam = "ALAS-F" Then
                        legVstirn.Text = legVstirn.Text.Replace("W x H", "(W) x (H-135)")
                    End If
                Case "FR"
                    If miFam = "ALA-S" Then
                        legVstirn.Text = legVstirn.Text.Replace("L x H", "L x (H-80)")
                    ElseIf miFam = "ALA" Then
                        legVstirn.Text = legVstirn.Text.Replace("L x H", "(L-12) x (H-52)")
                    ElseIf miFam = "ALA-SO" Then
                        legVstirn.Text = legVstirn.Text.Replace("L x H", "(L-25) x (H-51)")
                    ElseIf miFam = "ALAS-F" Then
                        legVstirn.Text = legVstirn.Text.Replace("L x H", "(L) x (H-135)")
                    End If

                Case Else
                    If miFam = "ALA-S" Then
                        legVstirn.Text = legVstirn.Text.Replace("B x H", "B x (H-80)")
                    ElseIf miFam = "ALA" Then
                        legVstirn.Text = legVstirn.Text.Replace("B x H", "(B-12) x (H-52)")
                    ElseIf miFam = "ALA-SO" Then
                        legVstirn.Text = legVstirn.Text.Replace("B x H", "(B-25) x (H-51)")
                    ElseIf miFam = "ALAS-F" Then
                        legVstirn.Text = legVstirn.Text.Replace("B x H", "(B) x (H-135)")
                    End If
            End Select


        Catch ex As Exception
            ' A translation failure is reported, but the form still loads because Cargamodelo runs
            ' after this method returns.
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Call msgError(objError)
        End Try

    End Sub

    Public Sub Cargamodelo()
        txtProducto.Text = miFam
        ' MIN and MAX must hold numeric text; an empty or non-numeric value makes CDbl or CInt
        ' throw here, and nothing catches it.
        For Each miLimite As DataRow In miLimites.Rows
            ' Miramos si tenemos variable VAR con valor en miIObt
            If miIObt.ContainsKey(miLimite.Item("VAR").ToString) Then
                Select Case miLimite.Item("VAR").ToString
                    Case "txtVstirn"
                        ' "#0.#" keeps one decimal, so 12.34 shows as 12.3 in the current culture.
                        txtVstirnMin.Text = Format(CDbl(miLimite.Item("MIN").ToString), "#0.#")
                        txtVstirnMax.Text = Format(CDbl(miLimite.Item("MAX").ToString), "#0.#")
                    Case "txtVzu"
                        ' CInt rounds to a whole number first, and "#,#00" groups thousands and
                        ' pads to two digits, so 1234 shows as 1,234 and 7 as 07.
                        txtVzuMin.Text = Format(CInt(miLimite.Item("MIN").ToString), "#,#00")
                        txtVzuMax.Text = Format(CInt(miLimite.Item("MAX").ToString), "#,#00")
                    Case "txtVleck"
                        txtVleckMin.Text = Format(CInt(miLimite.Item("MIN").ToString), "#,#00")
                        txtVleckMax.Text = Format(CInt(miLimite.Item("MAX").ToString), "#,#00")
                    Case "txtLwa"
                        txtLwaMin.Text = Format(CInt(miLimite.Item("MIN").ToString), "#0")
                        txtLwaMax.Text = Format(CInt(miLimite.Item("MAX").ToString), "#0")
                    Case "txtApt"
                        txtAptMin.Text = Format(CInt(miLimite.Item("MIN").ToString), "#0")
                        txtAptMax.Text = Format(CInt(miLimite.Item("MAX").ToString), "#0")
                End Select

            End If
        Next
    End Sub


    ''' <summary>
    ''' Only closes the form; the form never writes anything back to the limits or the key table.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
