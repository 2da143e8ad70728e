Imports belvovia.catalogo
Imports Xunit

''' <summary>
''' The damper, valve, silencer, Audix and clapeta screens, driven through their own handlers as
''' the menu opens them: inputs typed into the boxes, the toolbar's calculate item clicked, a row
''' read back from the results grid. The main window is started once through the Unity container,
''' so the screens find the database, the language and the texts that the start loads.
''' </summary>
Public Class DamperScreensTests
    Inherits Pantallas

    Private Shared Function Filas(f As Form, grid As String) As List(Of DataGridViewRow)
        Return CType(Control(f, grid), DataGridView).Rows.Cast(Of DataGridViewRow).ToList
    End Function

    Private Shared Function Celda(r As DataGridViewRow, columna As String) As String
        Return Convert.ToString(r.Cells(columna).Value)
    End Function

    <Fact>
    Public Sub FireDamperBKAEN_FlowAndWidth_GivePressureDropAndNoisePerHeight()
        Dim f = Abre(New frmBKAEN)
        Escribe(f, "txtVzu", "1200")
        Escribe(f, "cmbB", "300")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgSeleccion")
        Assert.Equal({"200", "300"}, r.Select(Function(x) Celda(x, "H")).ToArray)
        ' 1200 m³/h through 0.06 m² is 5.6 m/s.
        Assert.Equal("5,6", Celda(r(0), "VS"))
        Assert.Equal("38", Celda(r(0), "AP"))
        Assert.True(CInt(Celda(r(0), "LWAstr")) > CInt(Celda(r(1), "LWAstr")))
    End Sub

    <Fact>
    Public Sub RoundDamperBSKRPR_TableOfAllModels_OpensTheNWTableForTheChosenLength()
        Dim f = Abre(New frmBSKRPR)
        Escribe(f, "txtVzu", "600")
        Pulsa(f, "tsCalculo")
        Assert.NotEmpty(Filas(f, "dgSeleccion"))
        Pulsa(f, "tsInfo")
        Dim tabla = Application.OpenForms.OfType(Of frmDatosBKR).Single
        abiertos.Add(tabla)
        Dim datos = Campo(Of DataTable)(tabla, "dtDatos")
        Assert.True(datos.Rows.Count >= 4)
        Assert.All(datos.Rows.Cast(Of DataRow), Sub(x) Assert.Equal(580, CInt(x("L"))))
        ' The grid pivots by NW (rows) and L (columns): NW 160 under L 580 holds its flow.
        Dim traspuesta = Campo(Of DataTable)(tabla, "dtTraDatos")
        Assert.Equal("600", traspuesta.Select("NW = 160")(0)("580").ToString)
    End Sub

    <Fact>
    Public Sub DamperCodeDialog_EditedCode_IsDescribedAndWrittenBackOnOK()
        Dim f = Abre(New frmBSKRPREU)
        Escribe(f, "txtVzu", "600")
        Pulsa(f, "tsCalculo")
        Dim fila = Campo(Of DataTable)(f, "dtModels").Rows(0)
        Dim d As New frmBSKRPREUcode(fila)
        abiertos.Add(d)
        d.Show()
        Application.DoEvents()
        Dim codigo = fila("CODIGO").ToString.Replace("BSKRPREU-S-", "BSKRPREU-F-")
        Escribe(d, "xCode", codigo)
        Assert.Contains("Flange", Control(d, "xDescripcion").Text)
        CType(Control(d, "btnOK"), Button).PerformClick()
        Assert.True(d.estado)
        Assert.Equal(codigo, fila("CODIGO"))
        Assert.Contains("Flange", fila("TEXTO").ToString)
    End Sub

    <Fact>
    Public Sub CombinedPlantRSRRC_DamperAndSilencer_AreCalculatedForTheDuct()
        Dim f = Abre(New frmRSRRC)
        CType(Control(f, "cmbModelosBK"), ComboBox).SelectedIndex = 1
        CType(Control(f, "btnBK"), Button).PerformClick()
        Assert.True(CInt(Control(f, "txtApt_BK").Text) > 0)
        Escribe(f, "cmbModelosRS", "RS-RR")
        Escribe(f, "txtL_RS", "1000")
        CType(Control(f, "btnRS"), Button).PerformClick()
        Assert.True(CInt(Control(f, "txtApt_RS").Text) > 0)
        Assert.True(CInt(Control(f, "txtLwa_RS").Text) > 0)
    End Sub

    ''' <summary>
    ''' Switching the input to Vs writes the air velocity back into its box, one decimal kept
    ''' (500 m³/h through NW 200 is 4,5 m/s): the value is unchanged, so the damper chosen and
    ''' calculated stays, and the flow stays as typed.
    ''' </summary>
    <Fact>
    Public Sub CombinedPlantRSRRC_SwitchingToVs_KeepsTheCalculatedDamper()
        Dim t = Vigila()
        Try
            Dim f = Abre(New frmRSRRC)
            CType(Control(f, "btnVzu"), RadioButton).Checked = True
            Escribe(f, "txtVzu", "500")
            CType(Control(f, "cmbModelosBK"), ComboBox).SelectedIndex = 1
            CType(Control(f, "btnBK"), Button).PerformClick()
            Dim apt = Control(f, "txtApt_BK").Text
            Assert.True(CInt(apt) > 0, String.Join(" | ", avisos))
            CType(Control(f, "btnVs"), RadioButton).Checked = True
            Application.DoEvents()
            Assert.Equal("4,5", Control(f, "txtVs").Text)
            Assert.Equal(apt, Control(f, "txtApt_BK").Text)
            Assert.Equal("500", Control(f, "txtVzu").Text)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' The plant's diffuser choice (frmGridDBBRR, as its DBB button opens it for the space left):
    ''' n units sound 10·log n above one, so three units are 5 dB louder than one and two 3 dB.
    ''' </summary>
    <Fact>
    Public Sub CombinedPlantRSRRC_DiffuserUnits_AddTheirSoundLevels()
        Dim f = Abre(New frmGridDBBRR(200, 8200, 4, 1500))
        Dim barra = CType(Control(f, "tbMenu"), ToolStrip)
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(barra, {New ToolStripItemClickedEventArgs(barra.Items("btnCalcular"))})
        Dim filas = Campo(Of DataTable)(f, "dtRejillas").Rows.Cast(Of DataRow).Where(Function(r) CInt(r("ST")) > 1 AndAlso CInt(r("ST")) < 4).ToList
        Assert.Contains(filas, Function(r) CInt(r("ST")) = 3)
        For Each r In filas
            Assert.Equal(CInt(r("LWA")) + If(CInt(r("ST")) = 3, 5, 3), CInt(r("LWA_T")))
        Next
    End Sub

    <Fact>
    Public Sub ExtractValveSVAFF_Flow_GivesOneRowPerSizeWithFallingPressureDrop()
        Dim f = Abre(New frmSVAFF)
        Escribe(f, "txtVZU", "150")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgModels")
        Assert.Equal({"100", "125", "160", "200"}, r.Select(Function(x) Celda(x, "NW")).ToArray)
        Dim apt = r.Select(Function(x) CInt(Celda(x, "APT"))).ToArray
        Assert.Equal(apt.OrderByDescending(Function(x) x).ToArray, apt)
    End Sub

    ''' <summary>
    ''' A SVAFF row kept in the store (double-click, accepted) is listed by the store window that
    ''' the toolbar opens, and its print hands the kept row to the report.
    ''' </summary>
    <Fact>
    Public Sub ExtractValveSVAFF_RowKeptInTheStore_IsListedAndPrinted()
        Dim f = Abre(New frmSVAFF)
        Escribe(f, "txtVZU", "150")
        Pulsa(f, "tsCalculo")
        Dim dg = CType(Control(f, "dgModels"), DataGridView)
        dg.CurrentCell = dg.Rows(1).Cells(dg.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        ' The question "keep the model?" is answered yes.
        respuesta = DialogResult.Yes
        Dim t = Vigila()
        Try
            DobleClic(dg, dg.CurrentCell.ColumnIndex, 1)
            Pulsa(f, "tsAlmacen")
            Dim almacen = Principal().MdiChildren.OfType(Of frmAlmDif).Single
            abiertos.Add(almacen)
            Assert.Equal("125", Celda(Filas(almacen, "dgModels").Single, "NW"))
            Pulsa(almacen, "tsImprimir")
            Dim informe = Application.OpenForms.OfType(Of frmReportViewer).Single
            abiertos.Add(informe)
            Assert.Single(CType(informe.ReportViewer.LocalReport.DataSources.Single.Value, IEnumerable).Cast(Of Object))
            Assert.StartsWith("frmAvisoNw: ", Assert.Single(avisos))
        Finally
            t.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub SplitterSilencerMWSK_FlowForOneSize_GivesCellsLengthsAndAttenuation()
        Dim f = Abre(New frmMWSK(True))
        Escribe(f, "txtB", "600")
        Escribe(f, "txtH", "500")
        Escribe(f, "txtVzu", "3000")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgModels").First(Function(x) Celda(x, "NUMCELDAS") = "3" AndAlso Celda(x, "LONGITUD") = "1200")
        Assert.Equal("5,6", Celda(r, "VS"))
        Assert.Equal("30", Celda(r, "APT"))
        Assert.Equal("14", Celda(r, "F250"))
    End Sub

    <Fact>
    Public Sub RoundSilencerRSNM_FlowForOneSize_GivesRowsWithExecutionAndCode()
        Dim f = Abre(New frmRSNM(True))
        Escribe(f, "cmbNW", "315")
        Escribe(f, "txtVzu", "2000")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgModels")
        Assert.Equal(4, r.Count)
        Assert.All(r, Sub(x) Assert.Equal("N", Celda(x, "MODELO")))
        Assert.Equal("7,2", Celda(r(0), "VS"))
        Dim linea = Campo(Of DataTable)(f, "dtModels").Select("LONGITUD = 1200 AND PARED = 50").Single
        Assert.Equal("RS-N-0315-1200-50-0-SV-0000-KA0", linea("CODIGO"))
    End Sub

    ''' <summary>
    ''' The plenum screen built without a unit (its parameterless constructor) still loads: no
    ''' message shows and the lists after the size (lengths, connections) are filled.
    ''' </summary>
    <Fact>
    Public Sub PlenumPL_WithoutAUnit_LoadsItsLists()
        Dim t = Vigila()
        Try
            Dim f = Abre(New frmPL)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.NotEqual(0, CType(Control(f, "cmbLongitud"), ComboBox).Items.Count)
            Assert.NotEqual(0, CType(Control(f, "cmbCnxAire"), ComboBox).Items.Count)
        Finally
            t.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub PlenumAUDIX_Flow_GivesSizesAndTheCodeDialogDescribesTheDiffuser()
        Dim f = Abre(New frmAUDIX)
        Escribe(f, "txtVzu", "200")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgModelsAUDIX")
        Assert.Equal("ADSXW-1", Celda(r(0), "CODIGO_GRID"))
        Assert.Equal("124", Celda(r(0), "APTZU"))
        ' The code dialog shows the panel and the text of the line's diffuser family.
        Dim dto = Campo(Of List(Of TorraTec.Audix.DTOs.AudixDTO))(f, "_Audix")(0)
        Dim d As New frmAUDIXcode(dto)
        abiertos.Add(d)
        d.Show()
        Application.DoEvents()
        Assert.True(Control(d, "pnCodeADSXW").Visible)
        Assert.StartsWith("ADSXW", dto.CODIGO_DIFUSOR)
        Assert.NotEqual("", Control(d, "xDescripcionDif").Text)
    End Sub

    <Fact>
    Public Sub PlenumAUDIX_AnEmptySoundBox_CountsAsZero()
        Dim t = Vigila()
        Try
            Dim f = Abre(New frmAUDIX)
            Escribe(f, "txtVzu", "200")
            Escribe(f, "txtLwazu", "")
            Pulsa(f, "tsCalculo")
            Assert.Empty(avisos)
            Assert.Equal("ADSXW-1", Celda(Filas(f, "dgModelsAUDIX")(0), "CODIGO_GRID"))
        Finally
            t.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' A flap damper line of another execution than the first, saved to the open project and
    ''' reopened from the project window: its screen comes back with that execution, the flow and
    ''' the models of that execution.
    ''' </summary>
    <Theory>
    <InlineData("frmHK", "HK-U", "U", "900")>
    <InlineData("frmJK", "JK-LU", "LU", "900")>
    Public Sub FlapDamper_ProjectLineReopensWithItsExecution(nombre As String, grupo As String, ejecucion As String, vzu As String)
        Dim vista = LineaReabierta(nombre, grupo, vzu,
                                   Function(m) CStr(CType(Control(m, "cmbEjecucion"), ComboBox).SelectedValue) & " " & VzuYFilas(m) & " " & Filas(m, "dgModels").FirstOrDefault?.Cells("TIPO").Value.ToString,
                                   Sub(f) CType(Control(f, "cmbEjecucion"), ComboBox).SelectedValue = ejecucion)
        ' The code dialog that saving opens is accepted; no message shows.
        Assert.DoesNotContain(avisos, Function(a) a.StartsWith("frmAvisoNw"))
        Assert.Matches("^" & ejecucion & " " & nombre & ": VZU=" & vzu & " filas=[1-9][0-9]* " & grupo, Assert.Single(vista))
    End Sub

    <Fact>
    Public Sub ButterflyDamperHK_Flow_GivesOneRowPerSize()
        Dim f = Abre(New frmHK)
        Escribe(f, "txtVZU", "1500")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgModels")
        Assert.Equal(4, r.Count)
        Assert.Equal("HK-P", Celda(r(0), "TIPO"))
        Assert.Equal("6,6", Celda(r(0), "VSTIRN"))
    End Sub

    ''' <summary>
    ''' A project line of the older kind, without the filter columns, whose TIPO is HKU 180 reopens
    ''' the screen in execution U.
    ''' </summary>
    <Fact>
    Public Sub ButterflyDamperHK_OlderProjectLineOfTypeHKU_ReopensInExecutionU()
        Dim t = Vigila()
        Try
            Dim dt As New DataTable
            For Each c In {"TIPO", "B", "H", "COMPUERTA", "OPCIONES", "ANGULO", "VZU", "VSTIRN", "VLECK", "LWA", "APT"}
                dt.Columns.Add(c)
            Next
            Dim l = dt.Rows.Add("HKU 180", "400", "400", "100", "C", "0", "1500", "0", "0", "0", "0")
            Dim f = Abre(New frmHK(l, New Form With {.Name = "frmProyecto"}))
            Assert.Equal("U", CType(Control(f, "cmbEjecucion"), ComboBox).SelectedValue)
        Finally
            t.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' The limits window (Info) of the butterfly damper fills the row of the face velocity box with
    ''' its range.
    ''' </summary>
    <Fact>
    Public Sub ButterflyDamperHK_Limits_ShowTheFaceVelocityRange()
        Dim t = Vigila()
        Try
            Dim f = Abre(New frmHK)
            Escribe(f, "txtVZU", "1500")
            Pulsa(f, "tsCalculo")
            Dim caja = CType(Control(f, "txtVSTIRN"), belvovia.controles.mCaja)
            ' The boxes that showlimits hands over (Info); the rows are filled by Cargamodelo.
            Dim cajas = Control(f, "pnCalculo").Controls.OfType(Of belvovia.controles.mCaja).Where(Function(c) c.Name.StartsWith("txt")).ToList
            Using limites As New frmLimitesClapeta(cajas, "HK", "Z")
                limites.Cargamodelo()
                Assert.True(caja.limiteMaximo > 0)
                Assert.Equal(Format(caja.limiteMaximo, "#0.0"), Control(limites, "txtVstirnMax").Text)
                Assert.Equal(Format(caja.limiteMinimo, "#0.0"), Control(limites, "txtVstirnMin").Text)
            End Using
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
        End Try
    End Sub
    ''' <summary>
    ''' A MWSK model saved as a line of the open project (frmProyectoLinea accepted) is listed by the
    ''' project window, which loads its lines and texts without an error, and reopens it in frmMWSK.
    ''' </summary>
    <Fact>
    Public Sub SplitterSilencerMWSK_ProjectLineIsSavedListedAndReopenedByTheProjectWindow()
        Dim t = Vigila()
        Dim id As Integer = 0
        Try
            Dim f = Abre(New frmMWSK(True))
            Escribe(f, "txtB", "600")
            Escribe(f, "txtH", "500")
            Escribe(f, "txtVzu", "3000")
            Pulsa(f, "tsCalculo")
            id = NuevoProyecto("MWSK")
            Pulsa(f, "tsProyecto")
            f.Dispose()

            ' The line's Detail button reopens frmMWSK with the saved inputs: once it has calculated
            ' (within 5 s), its inputs and models are read.
            Dim espera As Integer = 0
            Dim vista = Reabre("frmMWSK", Function(m)
                                              espera += 1
                                              If Filas(m, "dgModels").Count = 0 AndAlso espera < 50 Then Return Nothing
                                              Return "frmMWSK: B=" & Control(m, "txtB").Text & " filas=" & Filas(m, "dgModels").Count
                                          End Function,
                               Sub(proyecto)
                                   Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                                   Dim lineas = Campo(Of DataTable)(proyecto, "dtLin")
                                   Assert.Equal("MWS", lineas.Rows.Cast(Of DataRow).Single()("Grupo").ToString)
                               End Sub)
            Assert.NotEmpty(vista)
            Assert.All(vista, Sub(a) Assert.Matches("^frmMWSK: B=600 filas=[1-9]", a))
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
            BorraProyecto(id)
        End Try
    End Sub

    ''' <summary>
    ''' A MWSK line saved with the aero cells ticked or not reopens in frmMWSK with the same choice.
    ''' </summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub SplitterSilencerMWSK_ProjectLineReopensWithItsAeroChoice(aero As Boolean)
        Dim t = Vigila()
        Dim id As Integer = 0
        Try
            ' The main window is started before the screen is made, so the screen finds the open project.
            Principal()
            Dim f = Abre(New frmMWSK(True))
            CType(Control(f, "chkAero"), CheckBox).Checked = aero
            Escribe(f, "txtB", "600")
            Escribe(f, "txtH", "500")
            Escribe(f, "txtVzu", "3000")
            Pulsa(f, "tsCalculo")
            Assert.NotEmpty(Filas(f, "dgModels"))
            id = NuevoProyecto("MWSK")
            Pulsa(f, "tsProyecto")
            f.Dispose()
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.Equal(1, LineasProyecto(id).Rows.Count)

            Dim espera As Integer = 0
            Dim vista = Reabre("frmMWSK", Function(m)
                                              espera += 1
                                              If Filas(m, "dgModels").Count = 0 AndAlso espera < 50 Then Return Nothing
                                              Return "frmMWSK: aero=" & CType(Control(m, "chkAero"), CheckBox).Checked
                                          End Function)
            Assert.NotEmpty(vista)
            Assert.All(vista, Sub(a) Assert.Equal("frmMWSK: aero=" & aero, a))
        Finally
            t.Stop()
            BorraProyecto(id)
        End Try
    End Sub

    <Fact>
    Public Sub AudixCodeDialog_ShowsEachSegmentInItsBoxAndHandsTheChosenCodeBackOnOK()
        Dim f = Abre(New frmAUDIX)
        Escribe(f, "txtVzu", "200")
        Pulsa(f, "tsCalculo")
        Dim dto = Campo(Of List(Of TorraTec.Audix.DTOs.AudixDTO))(f, "_Audix")(0)
        Dim codigo = dto.CODIGO, codigoDif = dto.CODIGO_DIFUSOR
        Dim d As New frmAUDIXcode(dto)
        abiertos.Add(d)
        d.Show()
        Application.DoEvents()
        Assert.Equal(codigo.Split("-"c)(4), CType(Control(d, "cmblALTURA"), ComboBox).SelectedValue)
        Assert.Equal(codigoDif.Split("-"c)(8), CType(Control(d, "cmbLARGOADSXW"), ComboBox).SelectedValue)
        ' A box offers its segment's options; the one chosen goes into the code that OK hands back.
        Dim junta = CType(Control(d, "cmbJUNTA"), ComboBox)
        Assert.True(junta.Items.Count > 1)
        junta.SelectedValue = "GD1"
        CType(Control(d, "btnOK"), Button).PerformClick()
        Assert.True(d.estado)
        Assert.Equal(codigo.Replace("-GD0-", "-GD1-"), dto.CODIGO)
        Assert.Contains("With gasket", dto.TEXTO)
        Assert.Equal(codigoDif, dto.CODIGO_DIFUSOR)
    End Sub

    ''' <summary>
    ''' The all-models table paints each row's NW over its row header once the grid has painted:
    ''' light text on the dark header of the second row.
    ''' </summary>
    <Fact>
    Public Sub RoundDamperBSKRPR_TableOfAllModels_PaintsTheNWOfEachRowInItsHeader()
        Dim f = Abre(New frmBSKRPR)
        Escribe(f, "txtVzu", "600")
        Pulsa(f, "tsCalculo")
        Pulsa(f, "tsInfo")
        Dim tabla = Application.OpenForms.OfType(Of frmDatosBKR).Single
        abiertos.Add(tabla)
        Dim dg = CType(Control(tabla, "dgAlmacen"), DataGrid)
        Dim fila = dg.GetCellBounds(1, 0)
        Using bmp As New Bitmap(dg.Width, dg.Height)
            dg.DrawToBitmap(bmp, New Rectangle(0, 0, dg.Width, dg.Height))
            Dim claros = From x In Enumerable.Range(0, fila.X - 1), y In Enumerable.Range(fila.Top + 1, fila.Height - 1)
                         Where bmp.GetPixel(x, y).GetBrightness > 0.7
            Assert.NotEmpty(claros)
        End Using
    End Sub
End Class
