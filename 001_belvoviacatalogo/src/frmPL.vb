' Windows form that collects a selection through a chain of combo boxes and a numeric Vzu field,
' sends it to a PL service, and lists the returned models with per-band values in a grid.
' resetForm fills every combo in a fixed order, because the connection combos build their items
' from the current size and length values. When the form is built with an AQS object, lanzame
' takes band values from it and locks Vzu. Calcula validates Vzu, copies each combo's
' SelectedValue into a fresh service and binds the result to dtModels. Moving through that grid
' redraws the lower noise table, and a double click stores the row in filtroClick and closes the
' form.
Option Compare Text

Imports System.Drawing
Imports System.Windows.Forms

Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion.Grupos

Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas


Public Class frmPL

#Region "init"

    ''' <summary>
    ''' Row chosen by double click, kept in a public field so it can still be read after the form
    ''' closes; Calcula clears it to Nothing before each new search.
    ''' </summary>
    Public filtroClick As DataRow = Nothing

    ''' <summary>
    ''' Translation table for this form, created in Load after Name is set to "frmPL".
    ''' </summary>
    Protected idiomaForm As clsIdiomas

    Protected cosas As clsCosas = New clsCosas()
    Protected calGen As clsGeneral = New clsGeneral

    ''' <summary>
    ''' Result table shared by Calcula, which replaces it, resetForm, which clears it, and the grid
    ''' handlers, which index it through its DefaultView.
    ''' </summary>
    Dim dtModels As DataTable = New DataTable
    ''' <summary>
    ''' Set only by the two-argument constructor; when it is Nothing, resetForm skips lanzame and
    ''' the size combo gets its default.
    ''' </summary>
    Private _aqs As SelroLix.AQS.AquarisDTO
    Private _modo As String

    ''' <summary>
    ''' Resource set from this assembly that supplies the images keyed "00" to "03" used by sacaPic.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resPL", My.Application.GetType.Assembly)
    ''' <summary>
    ''' Read once when the form is built, so a language change made later does not reach this
    ''' instance.
    ''' </summary>
    Private _idioma As String = controles.superFrm.idioma

    ''' <summary>
    ''' Replaced in Load and again on every Calcula, so one search's settings never carry over into
    ''' the next.
    ''' </summary>
    Protected iModel As SelroLix.PL.IPlServices = New SelroLix.PL.PlServices
    ''' <summary>
    ''' Starting band values built by lanzame and passed to the service as Inicial; it stays Nothing
    ''' unless lanzame's mode and level conditions are met, and resetForm does not clear it.
    ''' </summary>
    Protected LwaInicial As SelroLix.PL.LwaDTO
    ''' <summary>
    ''' Control names passed to Tabulame in Load to set the tab order.
    ''' </summary>
    Private kOrdenTabControles As String() = {"cmbFamilia", "cmbGama", "cmbVariante", "cmbModelo", "cmbLongitud", "cmbAislamiento", "cmbCnxAire", "cmbCnxDcha", "cmbCnxIzq", "txtVzu"}

    ''' <summary>
    ''' Chains to the parameterless constructor first, so InitializeComponent has run before the
    ''' launch data is stored.
    ''' </summary>
    Public Sub New(ByVal aqs As SelroLix.AQS.AquarisDTO, ByVal modo As String)
        ' Llamada necesaria para el diseñador.
        Me.New()
        _aqs = aqs
        _modo = modo
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

#End Region

#Region "load"

    ''' <summary>
    ''' Order matters: Name must be set before clsIdiomas is built, translations load before tab
    ''' order is set, and resetForm then fills the combos. Errors of type clsError are shown as they
    ''' are; any other error is wrapped in objError.
    ''' </summary>
    Private Sub frmPL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' CARGAR LOS VALORES DEL FORM
            Me.Name = "frmPL"

            iModel = New SelroLix.PL.PlServices
            iModel.Idioma = _idioma

            idiomaForm = New clsIdiomas(_idioma, Me.Name)

            CargarIdiomas()
            Tabulame(kOrdenTabControles)
            resetForm()
        Catch ex As clsError
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Me.Text is copied from miTitulo after both translation passes, so the window caption shows
    ''' the translated title.
    ''' </summary>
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
    ''' <summary>
    ''' Draws a 2-pixel dark gray frame around picPL, inset by 1 pixel so the whole line falls
    ''' inside the control; Width and Height are read late-bound from sender.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picPL.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
#End Region

#Region "iniValues"
    ''' <summary>
    ''' Sets Vzu to "0" (0 formatted with "#0"). fichaRevisada rejects zero, so the user, or
    ''' lanzame, must supply a real value before Calcula will run.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
        Catch ex As Exception
            objError.MsgAnexo = "PL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "combos"

    Public Sub IniCmbFamilia()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)
            items.Add(New cmbItems("PL", ""))
            IniCombo(cmbGama, items, "")
        Catch ex As Exception
            objError.MsgAnexo = "PL"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub IniCmbGama()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)
            items.Add(New cmbItems("AQS", ""))
            IniCombo(cmbFamilia, items, "AQS")
        Catch ex As Exception
            objError.MsgAnexo = "PL"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a one-item list from modo; an empty or Nothing modo, as with the parameterless
    ''' constructor, asks IniCombo to select "Z" instead.
    ''' </summary>
    Public Sub IniCmbEjecucion(Optional ByVal modo As String = "")
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)
            items.Add(New cmbItems(modo, ""))
            IniCombo(cmbEjecucion, items, If(Not String.IsNullOrEmpty(modo), modo, "Z"))

        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a one-item list from the AQS size; when that is empty, "1" is the value passed as the
    ''' selection.
    ''' </summary>
    Public Sub IniCmbTamano(Optional ByVal modelo As String = "")
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)
            items.Add(New cmbItems(modelo, ""))
            IniCombo(cmbTamano, items, If(Not String.IsNullOrEmpty(modelo), modelo, "1"))
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbLongitud()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)
            items.Add(New cmbItems("0200", ""))
            items.Add(New cmbItems("0300", ""))
            items.Add(New cmbItems("0400", ""))
            items.Add(New cmbItems("0500", ""))
            items.Add(New cmbItems("0600", ""))
            items.Add(New cmbItems("0700", ""))
            items.Add(New cmbItems("0800", ""))
            items.Add(New cmbItems("0900", ""))
            items.Add(New cmbItems("1000", ""))
            items.Add(New cmbItems("1100", ""))
            IniCombo(cmbLongitud, items, "0200")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The lateral connection lists depend on length, so they are rebuilt each time the user
    ''' commits a new length.
    ''' </summary>
    Private Sub cmbLongitud_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbLongitud.SelectionChangeCommitted
        IniCmbCnxIzq()
        IniCmbCnxDcha()
    End Sub
    Public Sub IniCmbAislamiento()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)
            items.Add(New cmbItems("I0", ""))
            items.Add(New cmbItems("I1", ""))
            items.Add(New cmbItems("I2", ""))
            items.Add(New cmbItems("I4", ""))
            IniCombo(cmbAislamiento, items, "I1")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Appends codes made of description, a group digit 1, 2 or 3, and a running number for each
    ''' group. For example, description "L" with counts 2, 2, 1 gives L11, L12, L21, L22, L31.
    ''' Counts stay at 9 or below, so every code has three characters.
    ''' </summary>
    Private Sub CreateItems(items As List(Of cmbItems), description As String, maxBocDN123 As Integer, maxBocDN158 As Integer, maxBocDN198 As Integer)
        For N As Integer = 1 To maxBocDN123
            items.Add(New cmbItems(description & "1" & N, ""))
        Next
        For N As Integer = 1 To maxBocDN158
            items.Add(New cmbItems(description & "2" & N, ""))
        Next
        For N As Integer = 1 To maxBocDN198
            items.Add(New cmbItems(description & "3" & N, ""))
        Next

    End Sub

    ''' <summary>
    ''' Reads cmbTamano, so the size combo must be filled first. Size "5" adds M11-M19, M21-M27 and
    ''' M31-M36; any value outside "1" to "5" adds nothing, which leaves only the fixed entries.
    ''' </summary>
    Private Sub CreateCnxAire(items As List(Of cmbItems), description As String)
        Select Case cmbTamano.SelectedValue
            Case "1"
                CreateItems(items, description, 3, 3, 2)
            Case "2"
                CreateItems(items, description, 5, 4, 3)
            Case "3"
                CreateItems(items, description, 7, 6, 4)
            Case "4"
                CreateItems(items, description, 8, 6, 5)
            Case "5"
                CreateItems(items, description, 9, 7, 6)
        End Select
    End Sub


    ''' <summary>
    ''' Always adds the "00" code first, so that entry is the default selection. Length "0200", or
    ''' any value not listed, gets only that entry; "0900" and "1000" share the same counts.
    ''' </summary>
    Private Sub CreateCnxLaterales(items As List(Of cmbItems), description As String)
        items.Add(New cmbItems(description & "00", ""))
        Select Case cmbLongitud.SelectedValue
            Case "0300"
                CreateItems(items, description, 1, 1, 0)
            Case "0400"
                CreateItems(items, description, 1, 1, 1)
            Case "0500"
                CreateItems(items, description, 2, 2, 1)
            Case "0600"
                CreateItems(items, description, 3, 2, 2)
            Case "0700"
                CreateItems(items, description, 3, 3, 2)
            Case "0800"
                CreateItems(items, description, 4, 3, 3)
            Case "0900", "1000"
                CreateItems(items, description, 5, 4, 3)
            Case "1100"
                CreateItems(items, description, 6, 5, 4)
        End Select
    End Sub

    Public Sub IniCmbModelo()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)
            items.Add(New cmbItems("000", ""))

            IniCombo(cmbModelo, items, items.First.ID)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' M00, MAB and MRE always come first, so M00 is the default; the numbered codes then depend on
    ''' the current size.
    ''' </summary>
    Public Sub IniCmbCnxAire()

        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)
            items.Add(New cmbItems("M00", ""))
            items.Add(New cmbItems("MAB", ""))
            items.Add(New cmbItems("MRE", ""))
            CreateCnxAire(items, "M")

            IniCombo(cmbCnxAire, items, items.First.ID)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbCnxIzq()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)

            CreateCnxLaterales(items, "L")


            IniCombo(cmbCnxIzq, items, items.First.ID)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    Public Sub IniCmbCnxDcha()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)

            CreateCnxLaterales(items, "R")

            IniCombo(cmbCnxDcha, items, items.First.ID)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCnxTipo_SelectedValueChanged(sender As Object, e As EventArgs)
        IniCmbCnxAire()
        sacaPic()
    End Sub

    ''' <summary>
    ''' Chooses the picture from the air connection code. MAB gives "00", MRE gives "01", codes
    ''' starting M1, M2 or M3 give "02", and anything else, such as M00, gives "03". Because Option
    ''' Compare Text is on, these comparisons ignore case. If SelectedValue is Nothing or the
    ''' resource cannot be read, the catch clears the picture.
    ''' </summary>
    Public Sub sacaPic()
        Try
            Dim imgPic As String
            If cmbCnxAire.SelectedValue = "MAB" Then
                imgPic = "00"
            ElseIf cmbCnxAire.SelectedValue = "MRE" Then
                imgPic = "01"
            ElseIf cmbCnxAire.SelectedValue.ToString.StartsWith("M1") Or cmbCnxAire.SelectedValue.ToString.StartsWith("M2") Or cmbCnxAire.SelectedValue.ToString.StartsWith("M3") Then
                imgPic = "02"
            Else
                imgPic = "03"

            End If

            picPL.Image = CType(rm.GetObject(imgPic), Bitmap)
        Catch ex As Exception
            picPL.Image = Nothing
        End Try
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Dispatches on the name of the clicked toolbar item. Errors from Calcula and resetForm,
    ''' including the validation errors from fichaRevisada, are shown to the user here.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case Is = "tsCalculo" : Calcula()
                Case Is = "tsReset" : resetForm()
                Case Is = "tsFicha"
                ' Opens a separate documents form with the "PL" argument; it is not modal.
                Case Is = "tsDocumentos" : Dim frm As Control = New frmDocumentos("PL") : frm.Show()
                Case Is = "tsSalir" : Me.Close()
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "PL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Fill order matters: size must come before the air connection list, and length before the
    ''' lateral lists, because those builders read SelectedValue. lanzame runs after all combos
    ''' exist so it can overwrite Vzu, and limitesForm runs last to pick up the final Vzu.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        iniValues()

        IniCmbGama()
        IniCmbFamilia()
        IniCmbModelo()
        IniCmbTamano(If(_aqs Is Nothing, "", _aqs.TAMANO))
        IniCmbEjecucion(_modo)
        IniCmbLongitud()
        IniCmbAislamiento()
        IniCmbCnxAire()
        IniCmbCnxIzq()
        IniCmbCnxDcha()
        If _aqs IsNot Nothing Then
            lanzame(_aqs, _modo)
        End If
        ' Passing Nothing rebuilds the column layout and leaves the model grid empty.
        actDatos(dgModels, Nothing)

        limitesForm()
    End Sub
    Private Sub reLanza()
        Try
            Dim frm As Control = New frmComfort
            frm.Show()
            frm.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)

        End Try

    End Sub
#End Region

#Region "Calculo & datoGrid"

    ''' <summary>
    ''' Validation runs before the service is built, so an invalid or zero Vzu stops the search with
    ''' an error message. Every combo passes its SelectedValue unchanged, and Vzu is passed as its
    ''' raw text.
    ''' </summary>
    Private Sub Calcula()
        Try
            filtroClick = Nothing
            dtModels.Clear()
            Me.Refresh()

            Call fichaRevisada()

            iModel = New SelroLix.PL.PlServices
            iModel.Idioma = _idioma
            iModel.Origen = ""

            iModel.xGama = cmbGama.SelectedValue
            iModel.xFamilia = cmbFamilia.SelectedValue
            iModel.xModelo = cmbModelo.SelectedValue
            iModel.xTamano = cmbTamano.SelectedValue
            iModel.xEjecucion = cmbEjecucion.SelectedValue
            iModel.xLongitud = cmbLongitud.SelectedValue
            iModel.xAislamiento = cmbAislamiento.SelectedValue
            iModel.xCnxAire = cmbCnxAire.SelectedValue
            iModel.xCnxIzq = cmbCnxIzq.SelectedValue
            iModel.xCnxDcha = cmbCnxDcha.SelectedValue
            iModel.V = txtVZU.Text

            iModel.Inicial = LwaInicial

            iModel.misModelos()
            dtModels = iModel.getModelos()
            ' An empty result is turned into a translated error so that the empty grid is not left
            ' unexplained.
            If dtModels.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", textosTB))
            End If

            actDatos(dgModels, dtModels)

        Catch ex As clsError
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "PL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the columns before binding; a tabla of Nothing empties the grid. Errors appear in a
    ''' plain message box and are not wrapped in objError.
    ''' </summary>
    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try
            Me.Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Defines the result grid columns: model code, a velocity column in m/s, and one dB column for
    ''' each frequency band from 63 to 8000.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        With df
            .Columns.Clear()

            .colorBelvovia = True
            .miStilo(False, True, Nothing, False)
            Dim colCodigo As New miCol(df, "CODIGO", "Mod.", 70, True, alin.center, "", True, True, Nothing, "", False)
            Dim colVc As New miCol(df, "VC", "Vk", 20, False, alin.left, "m/s", True, False, Nothing, "", False)
            Dim colF63 As New miCol(df, "F63", "f63", 20, False, alin.left, "dB", True, False, Nothing, "N1", False)
            Dim colF125 As New miCol(df, "F125", "f125", 20, False, alin.left, "dB", True, False, Nothing, "N1", False)
            Dim colF250 As New miCol(df, "F250", "f250", 20, False, alin.left, "dB", True, False, Nothing, "N1", False)
            Dim colF500 As New miCol(df, "F500", "f500", 20, False, alin.left, "dB", True, False, Nothing, "N1", False)
            Dim colF1000 As New miCol(df, "F1000", "f1k", 20, False, alin.left, "dB", True, False, Nothing, "N1", False)
            Dim colF2000 As New miCol(df, "F2000", "f2k", 20, False, alin.left, "dB", True, False, Nothing, "N1", False)
            Dim colF4000 As New miCol(df, "F4000", "f4k", 20, False, alin.left, "dB", True, False, Nothing, "N1", False)
            Dim colF8000 As New miCol(df, "F8000", "f8k", 20, False, alin.left, "dB", True, False, Nothing, "N1", False)
            .reCol(.Width)
        End With
    End Sub

    ''' <summary>
    ''' Maps the grid's current row to dtModels through DefaultView and refreshes the noise table.
    ''' Any error, for example CurrentRow being Nothing while the grid rebinds, is ignored.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim Lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            CARGAFICHA(Lin)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Only clicks on real cells count (indexes 0 or higher), which excludes header clicks; the row
    ''' comes from CurrentRow, not from e.RowIndex.
    ''' </summary>
    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If e.RowIndex >= 0 AndAlso _
            e.ColumnIndex >= 0 Then
            filtroClick = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Expects the result row to have a TEXTO column plus the band columns read by the DataRow
    ''' overload of TablaRuidos. A missing column raises an error, which is wrapped in objError and
    ''' rethrown.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            TextoPL.Text = Lin.Item("TEXTO")
            TablaRuidos(Lin)
        Catch ex As clsError
            Throw ex
        Catch Exception As Exception
            objError.Excepcion = Exception : Throw objError
        End Try
    End Sub
#End Region

#Region "limites & ficha Revisada"

    ''' <summary>
    ''' Limits are refreshed from the current text first. A non-zero value outside those limits
    ''' fails with message 5201 plus the limit text, and zero fails with 5210. Non-numeric text
    ''' makes CDbl throw, and that error is wrapped in objError too.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            Call limitesForm()
            If CDbl(txtVZU.Text) <> 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then
                txtVZU.Focus()
                Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", textosTB), vbCrLf + vbCrLf, txtVZU.limiteText))
            End If
            If CDbl(txtVZU.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' Sets both the minimum and the maximum to the current Vzu value. Text that cannot be
    ''' converted throws, which resetForm passes on to its caller.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVZU.limiteMinimo = CDbl(txtVZU.Text)
            txtVZU.limiteMaximo = CDbl(txtVZU.Text)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try

    End Sub

#End Region

#Region "clase"

    ''' <summary>
    ''' Mode "Z" takes the d-suffixed band values when LWAd is positive, and mode "A" takes the
    ''' a-suffixed values when LWAa is positive. Otherwise LwaInicial keeps its earlier value. If
    ''' that value is Nothing, TablaRuidos throws and the catch shows the message. Vzu is taken from
    ''' the object and made read-only.
    ''' </summary>
    Public Sub lanzame(ByVal aqs As SelroLix.AQS.AquarisDTO, ByVal modo As String)
        Try
            If aqs IsNot Nothing Then
                If aqs.LWAd > 0 And modo = "Z" Then
                    LwaInicial = New SelroLix.PL.LwaDTO With {.F63 = aqs.F63d, .F125 = aqs.F125d, .F250 = aqs.F250d, .F500 = aqs.F500d, .F1000 = aqs.F1000d, .F2000 = aqs.F2000d, .F4000 = aqs.F4000d, .F8000 = aqs.F8000d}
                End If
                If aqs.LWAa > 0 And modo = "A" Then
                    LwaInicial = New SelroLix.PL.LwaDTO With {.F63 = aqs.F63a, .F125 = aqs.F125a, .F250 = aqs.F250a, .F500 = aqs.F500a, .F1000 = aqs.F1000a, .F2000 = aqs.F2000a, .F4000 = aqs.F4000a, .F8000 = aqs.F8000a}
                End If

                txtVZU.Text = aqs.VZU
                txtVZU.ReadOnly = True
                CodigoAqs.Text = aqs.CODIGO
                TextoPL.Text = ""
                TablaRuidos(LwaInicial)
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a one-row table of starting values. LW and LWA are computed by calGen from the eight
    ''' band values, and all columns are string-typed, so the numbers are stored converted.
    ''' </summary>
    Public Sub TablaRuidos(ByVal l As SelroLix.PL.LwaDTO)
        Dim tabla As New DataTable("RUIDOS")
        tabla.Columns.Add("TEXTO", GetType(String))
        tabla.Columns.Add("F63", GetType(String))
        tabla.Columns.Add("F125", GetType(String))
        tabla.Columns.Add("F250", GetType(String))
        tabla.Columns.Add("F500", GetType(String))
        tabla.Columns.Add("F1000", GetType(String))
        tabla.Columns.Add("F2000", GetType(String))
        tabla.Columns.Add("F4000", GetType(String))
        tabla.Columns.Add("F8000", GetType(String))
        tabla.Columns.Add("LW", GetType(String))
        tabla.Columns.Add("LWA", GetType(String))
        tabla.AcceptChanges()
        Dim Lrow As DataRow = tabla.NewRow
        Lrow.Item("TEXTO") = SacaError("Rinicial", textosTB)
        Lrow.Item("F63") = l.F63
        Lrow.Item("F125") = l.F125
        Lrow.Item("F250") = l.F250
        Lrow.Item("F500") = l.F500
        Lrow.Item("F1000") = l.F1000
        Lrow.Item("F2000") = l.F2000
        Lrow.Item("F4000") = l.F4000
        Lrow.Item("F8000") = l.F8000
        Lrow.Item("LW") = calGen.DB(l.F63, l.F125, l.F250, l.F500, l.F1000, l.F2000, l.F4000, l.F8000)
        Lrow.Item("LWA") = calGen.DBA(l.F63, l.F125, l.F250, l.F500, l.F1000, l.F2000, l.F4000, l.F8000)
        tabla.Rows.Add(Lrow)
        EstiloRuidos(dgRuidos)
        dgRuidos.DataSource = tabla
        dgRuidos.Invalidate()
        dgRuidos.ClearSelection()
    End Sub
    ''' <summary>
    ''' Builds three rows from one result row: the initial values from the i-suffixed columns, the
    ''' middle row from the unsuffixed band columns, and the final values from the f-suffixed
    ''' columns. The middle row sets no LW or LWA, so those cells stay DBNull.
    ''' </summary>
    Public Sub TablaRuidos(ByVal l As DataRow)
        Dim tabla As New DataTable("RUIDOS")
        tabla.Columns.Add("TEXTO", GetType(String))
        tabla.Columns.Add("F63", GetType(String))
        tabla.Columns.Add("F125", GetType(String))
        tabla.Columns.Add("F250", GetType(String))
        tabla.Columns.Add("F500", GetType(String))
        tabla.Columns.Add("F1000", GetType(String))
        tabla.Columns.Add("F2000", GetType(String))
        tabla.Columns.Add("F4000", GetType(String))
        tabla.Columns.Add("F8000", GetType(String))
        tabla.Columns.Add("LW", GetType(String))
        tabla.Columns.Add("LWA", GetType(String))
        tabla.AcceptChanges()
        Dim Lrow As DataRow = tabla.NewRow
        Lrow.Item("TEXTO") = SacaError("Rinicial", textosTB)
        Lrow.Item("F63") = l.Item("F63i")
        Lrow.Item("F125") = l.Item("F125i")
        Lrow.Item("F250") = l.Item("F250i")
        Lrow.Item("F500") = l.Item("F500i")
        Lrow.Item("F1000") = l.Item("F1000i")
        Lrow.Item("F2000") = l.Item("F2000i")
        Lrow.Item("F4000") = l.Item("F4000i")
        Lrow.Item("F8000") = l.Item("F8000i")
        Lrow.Item("LW") = l.Item("LWi")
        Lrow.Item("LWA") = l.Item("LWAi")
        tabla.Rows.Add(Lrow)
        Lrow = tabla.NewRow
        Lrow.Item("TEXTO") = SacaError("Ratenua", textosTB)
        Lrow.Item("F63") = l.Item("F63")
        Lrow.Item("F125") = l.Item("F125")
        Lrow.Item("F250") = l.Item("F250")
        Lrow.Item("F500") = l.Item("F500")
        Lrow.Item("F1000") = l.Item("F1000")
        Lrow.Item("F2000") = l.Item("F2000")
        Lrow.Item("F4000") = l.Item("F4000")
        Lrow.Item("F8000") = l.Item("F8000")
        tabla.Rows.Add(Lrow)
        Lrow = tabla.NewRow
        Lrow.Item("TEXTO") = SacaError("Rfinal", textosTB)
        Lrow.Item("F63") = l.Item("F63f")
        Lrow.Item("F125") = l.Item("F125f")
        Lrow.Item("F250") = l.Item("F250f")
        Lrow.Item("F500") = l.Item("F500f")
        Lrow.Item("F1000") = l.Item("F1000f")
        Lrow.Item("F2000") = l.Item("F2000f")
        Lrow.Item("F4000") = l.Item("F4000f")
        Lrow.Item("F8000") = l.Item("F8000f")
        Lrow.Item("LW") = l.Item("LWf")
        Lrow.Item("LWA") = l.Item("LWAf")
        tabla.Rows.Add(Lrow)
        EstiloRuidos(dgRuidos)
        dgRuidos.DataSource = tabla
        dgRuidos.Invalidate()
        dgRuidos.ClearSelection()
    End Sub
    ''' <summary>
    ''' Layout for the noise table: a label column headed "Hz -&gt;", one narrow column per band,
    ''' and the LWA column highlighted in dark orange.
    ''' </summary>
    Public Sub EstiloRuidos(ByRef df As miDGW)
        With df
            .Columns.Clear()
            .colorBelvovia = True
            .miStilo(True, True, Nothing, False)
            Dim colTexto As New miCol(df, "TEXTO", "Hz ->", 65, True, alin.left, "", True, False, Nothing, "", False)
            Dim colF63 As New miCol(df, "F63", " f63", 17, False, alin.left, "", True, False, Nothing, "N1", False)
            Dim colF125 As New miCol(df, "F125", "f125", 17, False, alin.left, "", True, False, Nothing, "N1", False)
            Dim colF250 As New miCol(df, "F250", "f250", 17, False, alin.left, "", True, False, Nothing, "N1", False)
            Dim colF500 As New miCol(df, "F500", "f500", 17, False, alin.left, "", True, False, Nothing, "N1", False)
            Dim colF1000 As New miCol(df, "F1000", "f1k", 17, False, alin.left, "", True, False, Nothing, "N1", False)
            Dim colF2000 As New miCol(df, "F2000", "f2k", 17, False, alin.left, "", True, False, Nothing, "N1", False)
            Dim colF4000 As New miCol(df, "F4000", "f4k", 17, False, alin.left, "", True, False, Nothing, "N1", False)
            Dim colF8000 As New miCol(df, "F8000", "f8k", 17, False, alin.left, "", True, False, Nothing, "N1", False)
            Dim colLwa As New miCol(df, "LWA", "dB(A)", 18, False, alin.left, "", True, False, Color.DarkOrange, "", False)
            .reCol(.Width)
        End With
    End Sub


#End Region

End Class
