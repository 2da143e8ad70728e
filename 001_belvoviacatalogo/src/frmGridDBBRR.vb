' Builds a DataTable of candidate grid configurations for the space, NW, Vk and Vzu values passed
' to the constructor, shows it in a sorted DataGrid, lets the user narrow it with accumulated row
' filters, and hands the chosen row back through rejillaClick. On load the form sets the language
' texts and default options, creates the table schema and binds it. Pressing Calcular runs
' generacalculo, which, for each length in lDBBRR and each feasible unit count, calls Calcula to
' ask clsDBBRR for models and append their rows. Option Compare Text makes every string comparison
' here, including the menu button names and the filter column names, case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos
Imports System.Windows.Forms

Public Class frmGridDBBRR
    Inherits frmBase

#Region "Declaraciones"
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected miXml As New calculo.clsXml
    Protected cosas As New cosas.clsCosas
    Protected modelos As New ZenlaTo.REJILLAS.clsDBBRR
    Private dtRejillas As New DataTable
    Public rejillaClick As DataRow
    ''' <summary>
    ''' Candidate unit lengths; each one becomes a key of UnidadesLongitud and the L passed to the
    ''' model.
    ''' </summary>
    Protected lDBBRR() As Integer = New Integer() {500, 750, 1000, 1500, 1750, 2000}
    Protected NW As Integer
    Protected Espacio As Integer
    Protected Vk As Double
    Protected Vzu As Integer

#End Region

    ''' <summary>
    ''' Chains to the parameterless constructor first, so InitializeComponent has run before the
    ''' fields are stored.
    ''' </summary>
    Public Sub New(NW As Integer, Espacio As Integer, Vk As Double, Vzu As Integer)
        Me.New()

        Me.NW = NW
        Me.Espacio = Espacio
        Me.Vk = Vk
        Me.Vzu = Vzu
    End Sub
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada de 'InitializeComponent()'.

    End Sub

#Region "formulario"


#Region "carga de  datos"

    ''' <summary>
    ''' Order matters: the language object must exist before CargarIdiomas, the default radio
    ''' buttons are set before any calculation reads them, and creaTabla must run before
    ''' actSeleccion binds the table.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
            CargarIdiomas()
            ReseteaCh()
            txtL_RR.Text = Espacio
            txtVS_RR.Text = Vk
            creaTabla()
            actSeleccion()
        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)

        End Try

    End Sub


    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    ''' <summary>
    ''' For every length, tries unit counts 1 to Espacio \ length and keeps only those whose
    ''' per-unit Vzu lies between 50 and 1000. With Vzu = 1200, U = 1 gives 1200 and is skipped,
    ''' while U = 2 gives 600 and is calculated.
    ''' </summary>
    Public Sub generacalculo()
        dtRejillas.Clear()

        For Each longitud As DictionaryEntry In UnidadesLongitud(Espacio)

            For U As Integer = 1 To longitud.Value
                ' The Double quotient is rounded to Integer on assignment; VB rounds halves to
                ' even, so 1001 / 2 = 500.5 becomes 500.
                Dim vzuUnidad As Integer = Me.Vzu / U
                ' The model is never queried with Vk below 3; Calcula then scales the results back
                ' for the real Vk.
                Dim Vk As Double = IIf(Me.Vk < 3, 3, Me.Vk)
                If vzuUnidad >= 50 And vzuUnidad <= 1000 Then
                    Calcula(Me.NW, longitud.Key, Vk, vzuUnidad, U)
                End If
            Next

        Next

        Me.actSeleccion()

    End Sub
    ''' <summary>
    ''' A new clsDBBRR is created on every call, so models are not shared between calls. Each model
    ''' row is copied into dtRejillas by matching column names, and then the per-unit and total
    ''' figures are derived.
    ''' </summary>
    Private Sub Calcula(ByVal mNW As Integer, ByVal mL As Integer, ByVal mVk As Double, ByVal mVzu As Integer, mSt As Integer)
        Try
            Me.Refresh()


            modelos = New ZenlaTo.REJILLAS.clsDBBRR
            modelos.TIPO = "DBBRR"


            modelos.NW = mNW
            modelos.L = mL
            modelos.Vk = mVk


            modelos.VZU = mVzu

            ' Defaults to 100 and "He" when no other button is checked; ReseteaCh sets those two
            ' buttons on load.
            modelos.Compuerta = IIf(btn0.Checked, 0, IIf(btn25.Checked, 25, IIf(btn50.Checked, 50, 100)))
            modelos.Lamas = IIf(btnHe.Checked, "He", IIf(btnHb.Checked, "Hb", IIf(btnV.Checked, "V", "K")))
            modelos.misModelos()
            For Each rwO As DataRow In modelos.getModelos.Rows
                Dim rw As DataRow = dtRejillas.NewRow
                For Each col As DataColumn In rw.Table.Columns
                    ' Only columns present in both tables are copied. Values pass as strings, and
                    ' the typed columns of dtRejillas convert them.
                    If rwO.Table.Columns.Contains(col.ColumnName) Then rw.Item(col.ColumnName) = rwO.Item(col.ColumnName).ToString
                Next
                rw("ST") = mSt
                ' For example, L = 1000 with ST = 3 gives TOTAL = 3000.
                rw("TOTAL") = rw("L") * rw("ST")
                ' Corrects the clamped Vk. With Vk = 2, APT is multiplied by 2/3 and LWA by 0.03·2
                ' + 0.91 = 0.97.
                If Me.Vk < 3 Then
                    rw("APT") = Math.Round(((rw("APT") * Me.Vk) / 3), 0)
                    rw("LWA") = Math.Round(rw("LWA") * ((0.03 * Me.Vk) + 0.91), 0)
                End If
                rw("APT") = rw("APT")
                rw("APT_T") = rw("APT") * rw("ST")
                rw("LWA") = rw("LWA")
                ' Totals LWA through sumaLWA instead of multiplying it, unlike APT_T.
                rw("LWA_T") = Me.sumaLWA(rw("LWA"), rw("ST"))
                dtRejillas.Rows.Add(rw)
            Next

            lblContador.Text = SacaError("5203", textosTB) & ":" & dtRejillas.DefaultView.Count
        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)

        End Try

    End Sub

    Private Sub ReseteaCh()
        Try
            Me.lblContador.Text = ""
            Me.btn100.Checked = True
            Me.btnHe.Checked = True
        Catch ex As Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    ''' <summary>
    ''' Integer division gives how many units of each length fit. With Espacio = 3000 the result is
    ''' 500→6, 750→4, 1000→3, 1500→2, 1750→1 and 2000→1. Hashtable order is unspecified, but the
    ''' grid view sorts the rows anyway.
    ''' </summary>
    Public Function UnidadesLongitud(mEspacio As Integer) As Hashtable
        Dim divisores As New Hashtable
        For Each longitud As Integer In lDBBRR
            divisores.Add(longitud, mEspacio \ longitud)
        Next
        Return divisores

    End Function
    ''' <summary>
    ''' The style's MappingName "REJILLAS" must equal the TableName set in creaTabla, or the
    ''' DataGrid ignores the column layout.
    ''' </summary>
    Protected Sub actSeleccion()
        Try
            If Not Me.dtRejillas.Columns.Contains("RELLENO") Then
                Me.dtRejillas.Columns.Add("RELLENO")
            End If
            ' Marks all current rows unchanged before the table is rebound.
            Me.dtRejillas.AcceptChanges()
            dgSeleccion.DataSource = dtRejillas
            dgSeleccion.DataSource.DefaultView.Sort = "L,ST,RANURAS"
            dgSeleccion.DataSource.DefaultView.AllowNew = False

            dgSeleccion.TableStyles.Clear()

            Dim dgtsCompac As New DataGridTableStyle
            dgtsCompac.MappingName = "REJILLAS"

            dgSeleccion.Stilo(dgtsCompac, False, False)
            Dim L As New miColColor(dgtsCompac, "L", "L[mm]", 35, "D")
            Dim St As New miColColor(dgtsCompac, "ST", "St", 30, "D")
            Dim TOTAL As New miColColor(dgtsCompac, "TOTAL", "TL[mm]", 40, "D")

            Dim SLOT As New miColColor(dgtsCompac, "RANURAS", "S", 30, "D")
            Dim LWA_T As New miColColor(dgtsCompac, "LWA_T", "Lwa[dB(A)]", 45, "D", "", "N0", 0)
            Dim APT_T As New miColColor(dgtsCompac, "APT_T", "Δpt[Ps]", 44, "D", "", "N0", 0)
            Me.dgSeleccion.relleno(dgtsCompac)

            Me.dgSeleccion.TableStyles.Add(dgtsCompac)


            Me.dgSeleccion.Refresh()
        Catch ex As Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub


    ''' <summary>
    ''' Defines the schema once; calling it a second time would throw, because the same column names
    ''' would be added again.
    ''' </summary>
    Public Sub creaTabla()
        Me.dtRejillas.TableName = "REJILLAS"
        Me.dtRejillas.Columns.Add("ST", GetType(Integer))
        Me.dtRejillas.Columns.Add("TIPO", GetType(String))
        Me.dtRejillas.Columns.Add("NW", GetType(String))
        Me.dtRejillas.Columns.Add("L", GetType(Integer))
        Me.dtRejillas.Columns.Add("TOTAL", GetType(Integer))


        Me.dtRejillas.Columns.Add("AIRE", GetType(String))
        Me.dtRejillas.Columns.Add("COMPUERTA", GetType(String))
        Me.dtRejillas.Columns.Add("LAMAS", GetType(String))
        Me.dtRejillas.Columns.Add("RANURAS", GetType(Integer))

        Me.dtRejillas.Columns.Add("VK", GetType(Double))
        Me.dtRejillas.Columns.Add("VZU", GetType(Integer))

        Me.dtRejillas.Columns.Add("LWA", GetType(Integer))
        Me.dtRejillas.Columns.Add("APT", GetType(Integer))
        Me.dtRejillas.Columns.Add("LWA_T", GetType(Integer))
        Me.dtRejillas.Columns.Add("APT_T", GetType(Integer))
        Me.dtRejillas.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Applies cGene.pb10 ST − 1 times, rounding after each step; ST = 3 makes two calls. Any ST
    ''' below 2, other than 1, skips the loop and also returns LWA.
    ''' </summary>
    Public Function sumaLWA(ByVal LWA As Integer, ByVal St As Integer) As Integer
        If St = 1 Then
            Return LWA
        Else
            Dim cGene As New calculo.clsGeneral
            Dim Suma As Integer = LWA
            For ST1 = 2 To St
                Suma = Math.Round(cGene.pb10(Suma, LWA), 0)
            Next
            Return Suma

        End If
    End Function

    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "btnFiltroSi"
                    Me.FiltroSi()
                Case "btnFiltroNo"
                    Me.FILTRO("", "")
                Case "btnCalcular"
                    generacalculo()
                Case "btnCoger"
                    ' CurrentRowIndex refers to the sorted and filtered view, so the row is read
                    ' through DefaultView and not through dtRejillas.Rows.
                    rejillaClick = dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row
                    Me.Close()
                Case "btnSalir"
                    ' Clearing the field lets the caller tell a cancel apart from a pick.
                    rejillaClick = Nothing
                    Me.Close()
            End Select

        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' An empty Valor clears the filter and its label. Any other Valor is ANDed onto the existing
    ''' filter, and Texto is appended to the label, so "L =1000" followed by "ST =2" yields "L =1000
    ''' AND ST =2".
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try
            If Valor = "" Then
                dtRejillas.DefaultView.RowFilter = ""
                Me.lblFiltroText.Text = ""
                Me.lblContador.Text = ""
                If dtRejillas.DefaultView.Count > 0 Then
                    lblContador.Text = SacaError("5203", textosTB) & ":" & dtRejillas.DefaultView.Count
                End If
            Else
                Me.lblFiltroText.Text += Texto

                If Me.dtRejillas.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor

                Me.dtRejillas.DefaultView.RowFilter += Valor
            End If

            lblContador.Text = SacaError("5203", textosTB) & ":" & dtRejillas.DefaultView.Count

        Catch ex As Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Builds an equality filter from the value under the current cell. Only the L, TOTAL, ST and
    ''' RANURAS columns produce one; a click on any other column does nothing.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtRejillas.DefaultView.Count < 1 Then Exit Sub
            Dim Valor As String = ""
            Dim Texto As String = ""

            Dim dgC As DataGridCell = dgSeleccion.CurrentCell
            ' Uses TableStyles(0), the single style that actSeleccion adds after clearing the
            ' collection.
            Dim MappingNameColumnC As String = Me.dgSeleccion.TableStyles(0).GridColumnStyles(dgC.ColumnNumber).MappingName.ToString

            If MappingNameColumnC = "L" Then

                Valor = "L =" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("L")
                Texto = "L=" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("L") & " "

            ElseIf MappingNameColumnC = "TOTAL" Then

                Valor = "TOTAL =" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("TOTAL")
                Texto = "TL=" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("TOTAL") & " "

            ElseIf MappingNameColumnC = "ST" Then

                Valor = "ST =" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("ST")
                Texto = "ST=" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("ST") & " "

            ElseIf MappingNameColumnC = "RANURAS" Then

                Valor = "RANURAS =" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("RANURAS")
                Texto = "S=" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("RANURAS") & " "

            End If
            If Valor <> "" Then
                FILTRO(Valor, Texto)
            End If

        Catch ex As Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub


#End Region
#End Region


End Class
