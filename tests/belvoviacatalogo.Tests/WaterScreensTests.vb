Imports System.Reflection
Imports belvovia.catalogo
Imports Xunit

''' <summary>
''' The water-unit screens, opened from the main window as its menu opens them (cargaFrm), driven
''' through their own handlers; and the convector and cassette data sheets that they open.
''' </summary>
Public Class WaterScreensTests
    Inherits Pantallas

    ''' <summary>
    ''' Induction units D601: calculate with the screen's defaults, move to a row and read it in the
    ''' result panel, then work out the stream again for distances typed in the vena panel.
    ''' </summary>
    <Fact>
    Public Sub D601_Calculates_ShowsTheCurrentRow_AndRecalculatesTheStream()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmD601")
            Pulsa(f, "tsCalculo")
            Dim dg = CType(Control(f, "dgD601"), DataGridView)
            Dim dt = CType(dg.DataSource, DataTable)
            Assert.True(dt.Rows.Count > 0)

            ' A DISA-601 nozzle row (not "V"): the one whose stream the vena panel recalculates.
            Dim i = dt.Rows.IndexOf(dt.Select("MODELOTOBERA <> 'V'").First)
            dg.CurrentCell = dg.Rows(i).Cells(dg.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
            Application.DoEvents()
            Dim fila = dt.Rows(i)
            Assert.True(CInt(fila("QT_K")) > 0)
            Assert.Equal(fila("QT_K").ToString, Control(f, "txtQT_Kr").Text)
            Assert.Equal((CDbl(fila("VZU")) / 3.6).ToString("#0.0"), Control(f, "txtVLSr").Text)

            ' The user opens the vena panel from the button bar first.
            CType(Control(f, "Botonera"), belvovia.controles.miVector).BontonClick(Control(f, "spnVena").Tag)
            Application.DoEvents()
            Control(f, "txtXuno").Text = "2"
            Control(f, "txtYuno").Text = "1.5"
            Control(f, "txtLSUuno").Text = "1"
            CType(Control(f, "btnRecalculaVena"), Button).PerformClick()
            Application.DoEvents()
            Assert.Equal(2.0, CDbl(fila("X")))
            Assert.True(CDbl(fila("TV")) > 0, "throw temperature difference")
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>D601 with the "V" nozzle and the pressure box left empty: the user is told why nothing was calculated.</summary>
    <Fact>
    Public Sub D601_EmptyPressure_SaysWhy()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmD601")
            CType(Control(f, "cmbModeloTobera"), ComboBox).SelectedValue = "V"
            Control(f, "txtPs").Text = ""
            Pulsa(f, "tsCalculo")
            Assert.Contains(avisos, Function(a) a.Contains("Conversion from string """""))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>Duct units NBS: calculate with the screen's defaults and open the data sheet of the row.</summary>
    <Fact>
    Public Sub NBS_Calculates_AndOpensTheDataSheet()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmNBS")
            Pulsa(f, "tsCalculo")
            Dim dg = CType(Control(f, "dgModelsNBS"), DataGridView)
            Assert.True(dg.Rows.Count > 0)
            Dim nbs = CType(dg.Rows(0).DataBoundItem, SelroLix.NBS.DTOs.NBSDTO)
            Assert.True(nbs.VZU > 0)

            Pulsa(f, "tsFicha")
            Dim ficha = Application.OpenForms.OfType(Of frmFichaNBS).Single
            Assert.Equal(nbs.CODIGO, Control(ficha, "txtProducto").Text)
            ficha.Dispose()
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The active convector's data sheet (frmFichaCNVA) shows a row of the convector calculator with
    ''' its picture.
    ''' </summary>
    <Fact>
    Public Sub CNVA_DataSheet_ShowsTheCalculatedRow()
        Dim t = Vigila()
        Principal()
        ' A row as frmCNVA's calculation gives it.
        Dim m As New SelroLix.CNVA.clsCNVA With {.Modelo = 150, .NL = "0", .Uso = "C", .Bateria = "2", .calculoPor = 0, .LG = 1500,
                                                .TEW_C = 75, .TR_C = 20, .HR_C = 50, .CW_C = 100}
        m.Vuso = New List(Of Integer) From {100}
        m.Rejilla = "00" : m.SoporteRejilla = "G0" : m.Boca = "P2" : m.BocaDiametro = "2" : m.PosicionConexiones = "W2"
        m.Iniciame()
        m.llenaModelos()
        Dim fila = m.getCNVA.Single
        Dim ficha As New frmFichaCNVA(fila, "CNVA")
        Try
            ficha.Show()
            Application.DoEvents()
            Assert.Equal(fila.CODIGO, Control(ficha, "txtProducto").Text)
            Assert.True(fila.QTT_C > 0)
            Assert.Equal(fila.QTT_C.ToString("#0.00"), Control(ficha, "txtQTT_C").Text)
            Assert.Equal("100", Control(ficha, "txtCW_C").Text)
            Assert.NotNull(CType(Control(ficha, "picCNVA"), PictureBox).Image)

            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
            ficha.Dispose()
        End Try
    End Sub

    ''' <summary>The cassette's data sheet (frmFichaCTT): cooling (K) and heating (H) of the row.</summary>
    <Fact>
    Public Sub CTT_DataSheet_ShowsCoolingAndHeating()
        Dim t = Vigila()
        Principal()
        Dim fila As New SelroLix.CTT.DTOs.CttDTO With {.CODIGO = "CTT-600-2", .TEXTO = "Cassette", .Velocidad = 6.5, .VZU = 620,
            .QT_K = 3.15, .VW_K = 540, .QT_H = 4.2, .VW_H = 360}
        Dim ficha As New frmFichaCTT(fila, "CTT")
        Try
            ficha.Show()
            Application.DoEvents()
            Assert.Equal("CTT-600-2", Control(ficha, "txtProducto").Text)
            Assert.Equal("3,15", Control(ficha, "txtQT_F").Text)
            Assert.Equal("4,20", Control(ficha, "txtQT_C").Text)
            Assert.Equal("6,5", Control(ficha, "txtVENTRADA").Text)

            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
            ficha.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens a screen as the menu does, types the given values, calculates and gives the grid; no
    ''' message may show on the way.
    ''' </summary>
    Private Function Calcula(nombre As String, rejilla As String, ParamArray tecleado() As String) As DataGridView
        Dim f = Abre(nombre)
        For Each v In tecleado
            Control(f, v.Split("="c)(0)).Text = v.Split("="c)(1)
        Next
        Pulsa(f, "tsCalculo")
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Return CType(Control(f, rejilla), DataGridView)
    End Function

    ''' <summary>
    ''' The active convector, which the container builds (frmCNVA through Unity): its rebuilt layout
    ''' gives the boxes, lists and limits that loading and calculating read.
    ''' </summary>
    <Fact>
    Public Sub CNVA_FromTheContainer_CalculatesWithItsDefaults()
        Dim t = Vigila()
        Dim dg As DataGridView = Nothing
        Try
            dg = Calcula("frmCNVA", "dgModels")
            Assert.True(dg.Rows.Count > 0)
            Assert.True(CType(dg.Rows(0).DataBoundItem, SelroLix.CNVA.DTOs.CnvaDTO).QTT_C > 0)
        Finally
            t.Stop()
            If dg IsNot Nothing Then dg.FindForm.Dispose()
        End Try
    End Sub

    ''' <summary>The passive convector starts with no water flow: the user types one.</summary>
    <Fact>
    Public Sub CNV_CalculatesWithATypedWaterFlow()
        Dim t = Vigila()
        Dim dg As DataGridView = Nothing
        Try
            dg = Calcula("frmCNV", "dgModels", "txtVW_C=13")
            Assert.True(dg.Rows.Count > 0)
        Finally
            t.Stop()
            If dg IsNot Nothing Then dg.FindForm.Dispose()
        End Try
    End Sub

    ''' <summary>The fan coil with its default airflow (500 m³/h) and pressure on the first size.</summary>
    <Fact>
    Public Sub AQS_CalculatesWithItsDefaults()
        Dim t = Vigila()
        Dim dg As DataGridView = Nothing
        Try
            dg = Calcula("frmAQS", "dgModels")
            Assert.True(dg.Rows.Count > 0)
        Finally
            t.Stop()
            If dg IsNot Nothing Then dg.FindForm.Dispose()
        End Try
    End Sub

    ''' <summary>The cassettes (CTT and the slim CULTRASL), each with its rebuilt layout's defaults.</summary>
    <Fact>
    Public Sub Cassettes_CalculateWithTheirDefaults()
        Dim t = Vigila()
        Dim dg As DataGridView = Nothing
        Try
            For Each pantalla In {"frmCTT", "frmCULTRASL"}
                dg = Calcula(pantalla, "dgModels")
                Assert.True(dg.Rows.Count > 0, pantalla)
                dg.FindForm.Dispose()
                dg = Nothing
            Next
        Finally
            t.Stop()
            If dg IsNot Nothing Then dg.FindForm.Dispose()
        End Try
    End Sub

    ''' <summary>Disa: a row chosen after a calculation, then Reset empties the list; the grid paints it empty.</summary>
    <Fact>
    Public Sub DISA_ResetAfterAChosenRow_PaintsTheEmptyList()
        Dim t = Vigila()
        Dim f = Abre("frmDisa")
        Try
            Control(f, "txtPs").Text = "80"
            Pulsa(f, "tsCalculo")
            Dim dg = CType(Control(f, "dgSeleccion"), DataGrid)
            dg.CurrentRowIndex = 1
            Pulsa(f, "tsReset")
            Using bmp As New Bitmap(dg.Width, dg.Height)
                dg.DrawToBitmap(bmp, New Rectangle(0, 0, dg.Width, dg.Height))
            End Using
            Assert.Equal(0, CType(dg.DataSource, DataTable).Rows.Count)
        Finally
            t.Stop()
            f.Dispose()
        End Try
    End Sub

    ''' <summary>Disa: a length typed into LG and left before the first calculation, when the grid has no current row.</summary>
    <Fact>
    Public Sub DISA_LengthLeftBeforeTheFirstCalculation()
        Dim t = Vigila()
        Dim f = Abre("frmDisa")
        Try
            Escribe(f, "txtLG", "1000")
            Evento(Control(f, "txtLG"), "OnValidated", EventArgs.Empty)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The induction unit with its defaults; a double click on the result grid keeps the row in the
    ''' store (its question answered Yes), and the toolbar's store button opens the store with the
    ''' rows kept. Its delete takes the row the user sees: with the list sorted the other way round
    ''' (as a click on a column header does), the first row shown is the second one kept, and only
    ''' it goes.
    ''' </summary>
    <Fact>
    Public Sub DISA_Calculates_KeepsRowsInTheStore_AndDeletesTheOneShown()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Dim almacen As Form = Nothing
        Try
            f = Abre("frmDisa")
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Pulsa(f, "tsCalculo")
            Dim dg = CType(Control(f, "dgSeleccion"), DataGrid)
            Dim dt = CType(dg.DataSource, DataTable)
            Assert.True(dt.Rows.Count > 1)
            respuesta = DialogResult.Yes
            For Each fila In {0, 1}
                dg.CurrentRowIndex = fila
                GetType(DataGrid).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).
                    Invoke(dg, {New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0)})
            Next

            Pulsa(f, "tsAlmacen")
            almacen = Application.OpenForms.OfType(Of frmAlmacenDISA).Single
            Dim lista = CType(Control(almacen, "dgAlmacen"), DataGrid)
            Dim guardados = CType(lista.DataSource, DataTable)
            Assert.Equal({dt.DefaultView(0)("TEXTO").ToString, dt.DefaultView(1)("TEXTO").ToString},
                         guardados.Rows.Cast(Of DataRow).Select(Function(r) r("TEXTO").ToString).ToArray)

            guardados.DefaultView.Sort = "ID DESC"
            lista.CurrentRowIndex = 0
            Boton(almacen, "tbDatos", 1)
            Assert.Equal("1", Assert.Single(guardados.Rows.Cast(Of DataRow))("ID").ToString)
        Finally
            t.Stop()
            If almacen IsNot Nothing Then almacen.Dispose()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The room-load screen (menu 3400, a window of its own): a room typed on its tabs, a second
    ''' outer wall set with the compass, computed through its toolbar; the result tab shows each
    ''' load and their total, and the copy and print buttons take the result panel.
    ''' </summary>
    <Fact>
    Public Sub Carga_ComputesTheRoomsLoad_CopiesAndPrintsIt()
        Dim t = Vigila()
        ' The print dialog is closed as the user cancels it.
        Dim dialogos As New List(Of String)
        Dim cierra As New Timer With {.Interval = 100}
        AddHandler cierra.Tick, Sub()
                                    For Each d In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.Modal).ToList
                                        dialogos.Add(d.GetType.Name)
                                        d.DialogResult = DialogResult.Cancel
                                    Next
                                End Sub
        Dim f As frmCarga = Nothing
        Try
            Principal().cargaFrm("frmCarga")
            Application.DoEvents()
            f = Application.OpenForms.OfType(Of frmCarga).Single
            Control(f, "tx_h_largo").Text = "6"
            Control(f, "tx_p_numero").Text = "3"
            Pulsa(f, "btnCalcula")
            Dim unaPared = CInt(Control(f, "txtParedesExt_R").Text)

            ' On the compass tab, wall 2 becomes an outer wall; north on the first corner turns walls 1
            ' and 2 to their sides.
            CType(Control(f, "mTab"), TabControl).SelectedTab = CType(Control(f, "TabOrientaG"), TabPage)
            Application.DoEvents()
            CType(Control(f, "btnP2inter"), Button).PerformClick()
            CType(Control(f, "btn00"), Button).PerformClick()
            Assert.Equal(2, CType(Control(f, "cmb_p1_orientacion"), ComboBox).SelectedIndex)
            Assert.Equal(4, CType(Control(f, "cmb_p2_orientacion"), ComboBox).SelectedIndex)
            Assert.Equal("Innenwand", Control(f, "btnP3inter").Text)
            Pulsa(f, "btnCalcula")

            Dim valor = Function(c As String) CInt(Control(f, c).Text)
            Assert.True(valor("txtParedesExt_R") > unaPared, "a second outer wall adds its load")
            Assert.Equal(valor("txtPersonas_r") + valor("txtIluminacion_r") + valor("txtCargasInt_r") + valor("txtParedesInt_R"), valor("txtCargasInteriores_r"))
            Assert.Equal(valor("txtCargasInteriores_r") + valor("txtCargasExteriores_r"), valor("txtTotal_R"))
            Assert.Same(Control(f, "TabResultado"), CType(Control(f, "mTab"), TabControl).SelectedTab)
            ' Mono draws a label's text only where it fits in its height.
            Assert.True(Control(f, "txtTotal_R").Height >= Control(f, "txtTotal_R").Font.Height + 2)

            Dim panel = Control(f, "pnResultado")
            ' Mono gives no image back from the clipboard, but tells that one is there.
            Clipboard.Clear()
            Assert.False(Clipboard.ContainsImage())
            Pulsa(f, "btnPorta")
            Assert.True(Clipboard.ContainsImage())

            cierra.Start()
            Pulsa(f, "btnPrint")
            Assert.NotEmpty(dialogos)
            Dim impreso = CType(GetType(belvovia.controles.frmBaseA).GetField("cuadroImagebis", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), Bitmap)
            Assert.Equal(panel.Size, impreso.Size)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
            cierra.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' North on a lower corner of the compass turns the top wall between what the two edge buttons
    ''' beside that corner give it: bottom left (south and east) south-east, bottom right south-west.
    ''' </summary>
    <Fact>
    Public Sub Carga_NorthOnALowerCorner_TurnsTheTopWallBetweenItsEdges()
        Principal().cargaFrm("frmCarga")
        Application.DoEvents()
        Using f = Application.OpenForms.OfType(Of frmCarga).Single
            CType(Control(f, "mTab"), TabControl).SelectedTab = CType(Control(f, "TabOrientaG"), TabPage)
            Application.DoEvents()
            CType(Control(f, "btn02"), Button).PerformClick()
            Assert.Equal(4, CType(Control(f, "cmb_p1_orientacion"), ComboBox).SelectedIndex)
            CType(Control(f, "btn22"), Button).PerformClick()
            Assert.Equal(6, CType(Control(f, "cmb_p1_orientacion"), ComboBox).SelectedIndex)
        End Using
    End Sub

    ''' <summary>
    ''' Duct units NBS: a double-click on a calculated row, confirmed, keeps it in the store; the
    ''' store button opens the store window, whose print hands the kept rows to the report viewer.
    ''' </summary>
    <Fact>
    Public Sub NBS_KeepsARowInTheStore_AndPrintsTheStore()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Dim almacen As Form = Nothing
        Try
            ' The store's maps, as the program's start configures them.
            AutoMapper.Mapper.Reset()
            AutoMapper.Mapper.Initialize(Sub(cfg) WaterMaps.Add(cfg))
            f = Abre("frmNBS")
            Pulsa(f, "tsCalculo")
            Dim dg = CType(Control(f, "dgModelsNBS"), DataGridView)
            Dim fila = CType(dg.Rows(0).DataBoundItem, SelroLix.NBS.DTOs.NBSDTO)
            dg.CurrentCell = dg.Rows(0).Cells(dg.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
            ' The question that the double-click asks is answered Yes.
            respuesta = DialogResult.Yes
            DobleClic(dg, dg.CurrentCell.ColumnIndex, 0)
            respuesta = DialogResult.OK

            Pulsa(f, "tsAlmacen")
            almacen = Application.OpenForms.OfType(Of frmAlmacenNBS).Single
            Dim guardados = CType(CType(Control(almacen, "dgModels"), DataGridView).DataSource, IEnumerable).Cast(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Nbs.ListadoNbsDTO).ToList
            Assert.Equal(fila.CODIGO, guardados.Single.CODIGO)

            avisos.Clear()
            Pulsa(almacen, "tsImprimir")
            Dim informe = Application.OpenForms.OfType(Of frmReportViewer).Single
            Dim datos = informe.ReportViewer.LocalReport.DataSources.Single
            Assert.Equal("dsNBS", datos.Name)
            Assert.Equal(fila.CODIGO, CType(datos.Value, IEnumerable).Cast(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Nbs.ListadoNbsDTO).Single.CODIGO)
            informe.Dispose()
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
            If almacen IsNot Nothing Then almacen.Dispose()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>Disa's data sheet (tsFicha) of a calculated row: titled and coded with the model calculated.</summary>
    <Fact>
    Public Sub DISA_DataSheet_NamesTheCalculatedModel()
        Dim t = Vigila()
        Dim f = Abre("frmDisa")
        Try
            Control(f, "txtPs").Text = "80"
            Pulsa(f, "tsCalculo")
            Pulsa(f, "tsFicha")
            Dim ficha = Application.OpenForms.OfType(Of frmFichaDISA).Single
            Dim modelo = CStr(CType(Control(f, "cmbModelo"), ComboBox).SelectedItem)
            Assert.StartsWith(modelo, Control(ficha, "miTitulo").Text)
            Assert.StartsWith(modelo, Control(ficha, "txtProducto").Text)
            ficha.Dispose()
        Finally
            t.Stop()
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The induction units (frmDisa, frmD601): a calculated row saved to an open project as a line
    ''' (frmProyectoLinea accepted), then reopened from the project window's line grid, which builds
    ''' the screen from the line and shows it as a dialog: it comes back with the line's pressure and
    ''' calculates its model again.
    ''' </summary>
    <Fact>
    Public Sub InductionUnits_LineSavedToTheProject_Reopens()
        Dim t = Vigila()
        Principal()
        Try
            For Each pantalla In {"frmDisa", "frmD601"}
                Dim id As Integer = 0
                Dim f As Form = Nothing
                Try
                    f = Abre(pantalla)
                    Control(f, "txtPs").Text = "80"
                    Pulsa(f, "tsCalculo")
                    Assert.True(Filas(f) > 0, pantalla)
                    id = NuevoProyecto("Water")
                    Pulsa(f, "tsProyecto")
                    Assert.Equal(1, LineasProyecto(id).Rows.Count)
                    f.Dispose() : f = Nothing

                    ' The reopened screen is read once its own messages are gone.
                    Dim vista = Reabre(pantalla, Function(d) Control(d, "txtPs").Text & " filas=" & Filas(d))
                    Assert.Equal("80 filas=1", Assert.Single(vista))
                Finally
                    If f IsNot Nothing Then f.Dispose()
                    BorraProyecto(id)
                End Try
            Next
            ' The one message on the way is the notice of a high outlet velocity (8801) that calculating may give.
            Assert.All(avisos, Sub(a) Assert.Contains("outlet velocity is high", a))
        Finally
            t.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' A water unit calculated with a value other than the screen's default (water flow, fan
    ''' voltage, fan speed, air flow), saved to the open project and reopened from the project
    ''' window: the screen comes back with that value.
    ''' </summary>
    <Theory>
    <InlineData("frmCNVA", "txtCW_C=150")>
    <InlineData("frmD601", "txtCW_F=200")>
    <InlineData("frmAQS", "cmbEntra=VZUV;txtVolt=9,5")>
    <InlineData("frmNBS", "cmbVelocidad=2")>
    <InlineData("frmCTT", "txtVr=650")>
    Public Sub WaterUnit_LineReopensWithItsValues(pantalla As String, valores As String)
        Dim t = Vigila()
        Dim id As Integer = 0
        Dim f As Form = Nothing
        Dim lee = Function(m As Form) String.Join(";", valores.Split(";"c).Select(Function(v)
                                                                                      Dim c = Control(m, v.Split("="c)(0))
                                                                                      Return c.Name & "=" & If(TypeOf c Is ComboBox, CStr(CType(c, ComboBox).SelectedValue), c.Text)
                                                                                  End Function))
        Try
            f = Abre(pantalla)
            For Each v In valores.Split(";"c)
                Dim c = Control(f, v.Split("="c)(0))
                If TypeOf c Is ComboBox Then CType(c, ComboBox).SelectedValue = v.Split("="c)(1) Else c.Text = v.Split("="c)(1)
                Application.DoEvents()
            Next
            Pulsa(f, "tsCalculo")
            id = NuevoProyecto("Water")
            Pulsa(f, "tsProyecto")
            Assert.Equal(1, LineasProyecto(id).Rows.Count)
            f.Dispose() : f = Nothing

            Assert.Equal(valores, Assert.Single(Reabre(pantalla, lee)))
            Assert.DoesNotContain(avisos, Function(a) a.StartsWith("frmAvisoNw") AndAlso Not a.Contains("outlet velocity is high"))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
            BorraProyecto(id)
        End Try
    End Sub

    '''<summary>The rows of the screen's result grid (frmDisa: a DataGrid; frmD601: a DataGridView).</summary>
    Private Shared Function Filas(f As Form) As Integer
        Dim c = f.Controls.Find(If(f.GetType.Name = "frmDisa", "dgSeleccion", "dgD601"), True)(0)
        Dim ds = If(TypeOf c Is DataGrid, CType(c, DataGrid).DataSource, CType(c, DataGridView).DataSource)
        Return If(ds Is Nothing, 0, CType(ds, DataTable).Rows.Count)
    End Function
End Class
