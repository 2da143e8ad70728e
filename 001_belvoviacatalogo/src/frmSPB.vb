Option Compare Text
Imports belvovia.controles
Imports belvovia.catalogo.cosas

''' <summary>
''' SPB (menu 6007, paint booths). No calculator for it exists in any part: the screen holds the
''' columns of clsSPBalmacen (MODELO, L, H, REJILLA, FS, G and the cooling values "_f"), works out
''' the water side (ΔTw = Tw2 - Tw1, Qk = Vw · ρ · cp · ΔTw) and the dew point of the room air
''' (Magnus), and keeps each result in the store frmAlmSPB, which saves it to the project.
''' </summary>
Public Class frmSPB
    Inherits frmBaseA

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected almacenSPB As New clsSPBalmacen
    Protected datosIni As DataRow

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
    End Sub

    Private Sub frmSPB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Name = "frmSPB"
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
            revisaIdioma(Me, idiomaForm.getListadoDT)
            textosTB = New datos.Aplicacion.Grupos.clsIdiomas(idioma, "TEXTO").getListadoDT()
            Me.Text = miTitulo.Text
            Me.Location = New Point(0, 0)
            If datosIni IsNot Nothing Then lanzame(datosIni)
        Catch ex As Exception
            objError.MsgAnexo = "SPB"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the entries from a stored line (a row with the columns of clsSPBalmacen).
    ''' </summary>
    Sub lanzame(l As DataRow)
        For Each ctr As Control In pnDatos.Controls
            If TypeOf ctr Is TextBox AndAlso l.Table.Columns.Contains(ctr.Name.Substring(3)) Then ctr.Text = l(ctr.Name.Substring(3)).ToString
        Next
        Calcula()
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsCalculo" : Calcula()
                Case "tsAlmacen"
                    If almacenSPB.getAlmacen.Rows.Count > 0 Then
                        Dim ctr As New frmAlmSPB(almacenSPB.getAlmacen, "SPB")
                        If Me.Modal Then ctr.ShowDialog() : ctr.Dispose() Else ctr.MdiParent = Me.MdiParent : ctr.Show()
                    End If
                Case "tsSalir" : Me.Close()
            End Select
        Catch ex As Exception
            objError.MsgAnexo = "SPB"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the entries, works out the dew point, ΔTw and Qk, shows them and adds the line to the
    ''' store.
    ''' </summary>
    Private Sub Calcula()
        Try
            Dim tr As Double = CDbl(txtTraum_f.Text), hr As Double = CDbl(txtHr_f.Text)
            Dim tw1 As Double = CDbl(txtTew_f.Text), tw2 As Double = CDbl(txtTsw_f.Text)
            Dim vw As Double = CDbl(txtVw_f.Text)
            If hr <= 0 Or hr > 100 Or vw <= 0 Or tw2 <= tw1 Then Throw New Exception(SacaError("5204", textosTB))
            ' Magnus formula over water: dew point of the room air.
            Dim gamma As Double = Math.Log(hr / 100) + 17.62 * tr / (243.12 + tr)
            Dim pr As Double = Math.Round(243.12 * gamma / (17.62 - gamma), 1)
            ' Water: 1000 kg/m³ and 4186 J/(kg·K), Vw in l/h.
            Dim atw As Double = tw2 - tw1
            Dim qk As Double = Math.Round(vw / 3600 * 4186 * atw, 0)
            rPr_f.Text = pr.ToString("#0.0")
            rAtw_f.Text = atw.ToString("#0.0")
            rQk_f.Text = qk.ToString("#0")

            Dim lin As DataRow = almacenSPB.getAlmacen.NewRow
            For Each ctr As Control In pnDatos.Controls
                If TypeOf ctr Is TextBox AndAlso lin.Table.Columns.Contains(ctr.Name.Substring(3)) Then lin(ctr.Name.Substring(3)) = If(ctr.Text = "" AndAlso lin.Table.Columns(ctr.Name.Substring(3)).DataType IsNot GetType(String), "0", ctr.Text)
            Next
            lin("Pr_f") = pr : lin("Atw_f") = atw : lin("Qk_f") = qk
            lin("CODIGO") = almacenSPB.creaCodigo(lin)
            almacenSPB.cargaUno(lin)
            msjTotal.Text = lin("CODIGO")
        Catch ex As Exception
            objError.MsgAnexo = "SPB"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
