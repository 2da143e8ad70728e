Option Compare Text
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion

''' <summary>
''' Dialog that edits the code of a BSKRPR row and writes code and description back on OK.
''' </summary>
Public Class frmBSKRPRcode
    Inherits frmBaseA
    ''' <summary>
    ''' True only after OK; the caller reads it after closing.
    ''' </summary>
    Public estado As Boolean = False
    Protected idiomaForm As clsIdiomas
    Protected iModel As BELVOVIA.Calculators.SoldeVo.Compuertas.IBSKRPR = New BELVOVIA.Calculators.SoldeVo.Compuertas.clsBSKRPR
    Dim _idioma As String = idioma
    Protected _product As DataRow
    Dim _codigoOld As String

    Public Sub New(ByRef l As DataRow)
        Me.New()
        Me._product = l
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    Private Sub frmBSKRPRcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Clicking Exit skips the Validating check of the control that has focus, so the
            ' dialog can close even while the code box holds text that would fail validation.
            btnExit.CausesValidation = False
            ' The name must be set before clsIdiomas is built two lines down, because the form's
            ' texts are looked up under Me.Name.
            Me.Name = "frmBSKRPRcode"
            iModel.Idioma = _idioma
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            ' With no row to edit, the dialog closes at once and estado stays False, so the caller
            ' sees the same result as after Exit.
            If IsNothing(_product) Then
                Me.Close()
                Exit Sub
            End If
            _codigoOld = _product("CODIGO").ToString
            ' Setting the text raises xCode_Change, so the description is filled from the loaded
            ' code before the user types anything.
            xCode.Text = _codigoOld
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "BSKRPR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub frmBSKRPRcode_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' With no selection, the first keystroke edits the loaded code instead of replacing it.
        xCode.SelectionLength = 0
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub xCode_Change(sender As Object, e As EventArgs) Handles xCode.TextChanged
        Try
            ' A code the model cannot read gives no description, and OK is then refused.
            xDescripcion.Text = iModel.descripcion(Me.xCode.Text.Trim)
        Catch ex As Exception
            xDescripcion.Text = ""
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Exit leaves the row exactly as it came in.
        estado = False
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If xDescripcion.Text = "" Then Exit Sub
        ' The row is the caller's own object, so the trimmed code and the description show up in
        ' its table straight away, with no copy step.
        _product("CODIGO") = xCode.Text.Trim
        _product("TEXTO") = xDescripcion.Text
        estado = True
        Me.Close()
    End Sub
End Class
