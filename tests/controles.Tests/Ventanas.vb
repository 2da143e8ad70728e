''' <summary>
''' The base window and the message window, opened for real (under Xvfb) and read back from their
''' controls. The message window reads its texts from the database in the program's data folder
''' (CommonApplicationData\belvovia-luft\xFile.skc); the shipped database is put there for the
''' test and whatever was there is put back.
''' </summary>
Public Class Ventanas

    Private Shared Function Control(frm As Form, nombre As String) As Control
        Return frm.Controls.Find(nombre, True)(0)
    End Function

    <Fact>
    Public Sub LaVentanaBaseMuestraElTituloTraducido()
        Dim textos As New DataTable
        textos.Columns.Add("obj", GetType(String))
        textos.Columns.Add("texto", GetType(String))
        textos.Columns.Add("ttip", GetType(String))
        textos.PrimaryKey = New DataColumn() {textos.Columns("obj")}
        textos.Rows.Add("miTitulo", "Rejillas[*]de impulsión", "Selección")

        Using frm As New frmBaseA
            frm.Show()
            frm.revisaIdioma(frm, textos)
            frm.revisaTT(frm, textos)
            frm.tamano = tamano.xs
            frm.Refresh()
            Application.DoEvents()

            Dim titulo As Control = Control(frm, "miTitulo")
            Assert.Equal("Rejillas" & vbNewLine & "de impulsión", titulo.Text)
            ' tamano xs: a 24-pixel title bar in 10-point type.
            Assert.Equal(24, Control(frm, "pnTitulo").Height)
            Assert.Equal(10.0F, titulo.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub ElAvisoMuestraMensajeBotonesYCartel()
        Dim carpeta As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "belvovia-luft")
        Dim local As String = IO.Path.Combine(carpeta, "xFile.skc")
        Dim copia As String = local & ".controles.Tests"
        Dim nueva As Boolean = Not IO.Directory.Exists(carpeta)
        IO.Directory.CreateDirectory(carpeta)
        If IO.File.Exists(local) AndAlso Not IO.File.Exists(copia) Then IO.File.Move(local, copia)
        Try
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "galery", "zFile.skc"), local, True)

            Using aviso As New frmAvisoNw("¿Borrar la línea? La línea y sus datos calculados se quitan del proyecto.", "Borrar", frmAvisoNw.TipoAviso.Confirmar, 1)
                aviso.Show()
                Application.DoEvents()

                Assert.Equal("Borrar", aviso.Text)
                Assert.Equal("¿Borrar la línea? La línea y sus datos calculados se quitan del proyecto.", Control(aviso, "txtMensaje").Text)
                ' The message wraps at 300 pixels and shows all its lines.
                Assert.True(Control(aviso, "txtMensaje").Height >= 2 * Control(aviso, "txtMensaje").Font.Height)
                ' Confirmar shows Aceptar and Cancelar side by side, 75 pixels above the bottom.
                Assert.True(Control(aviso, "btnAceptar").Visible)
                Assert.True(Control(aviso, "btnCancelar").Visible)
                Assert.False(Control(aviso, "btnSi").Visible)
                Assert.Equal(aviso.Height - 75, Control(aviso, "btnCancelar").Top)
                ' Cartel 1 is the question picture from resCarteles.
                Assert.NotNull(DirectCast(Control(aviso, "picCartel"), PictureBox).Image)

                DirectCast(Control(aviso, "btnAceptar"), Button).PerformClick()
                Assert.Equal(DialogResult.Yes, aviso.DialogResult)
            End Using
        Finally
            IO.File.Delete(local)
            If IO.File.Exists(copia) Then IO.File.Move(copia, local)
            If nueva Then IO.Directory.Delete(carpeta)
        End Try
    End Sub

    ''' <summary>
    ''' A label no taller than its font's line (Mono then draws no text) grows one pixel past the
    ''' line when its window loads; a taller one and a thin colour bar keep their heights. A button
    ''' lower than its line plus 8 pixels (FKF's 22-pixel ones) grows to that height.
    ''' </summary>
    <Fact>
    Public Sub LasEtiquetasBajasCrecenHastaLaLineaDeSuLetra()
        Using frm As New frmBaseA
            Dim baja As New Label With {.AutoSize = False, .Text = "12.3", .Size = New Size(60, 10)}
            Dim alta As New Label With {.AutoSize = False, .Text = "kW", .Size = New Size(60, 30)}
            Dim barra As New Label With {.AutoSize = False, .Size = New Size(60, 5)}
            Dim boton As New Button With {.Text = "FKF", .Font = New Font("Tahoma", 9, FontStyle.Bold), .Size = New Size(111, 22)}
            Dim pn As New Panel
            pn.Controls.AddRange({baja, alta, barra, boton})
            Control(frm, "pnTotal").Controls.Add(pn)
            frm.Show()
            Application.DoEvents()
            Assert.Equal(baja.Font.Height + 1, baja.Height)
            Assert.Equal(30, alta.Height)
            Assert.Equal(5, barra.Height)
            Assert.Equal(TextRenderer.MeasureText("FKF", boton.Font).Height + 8, boton.Height)
        End Using
    End Sub

    ''' <summary>
    ''' The panel-switch bar gives each tagged panel a button that draws the panel's caption
    ''' (white on its colour; Mono draws none on a button lower than its line plus 8 pixels).
    ''' </summary>
    <Fact>
    Public Sub LaBotoneraDibujaElTituloDeCadaPanel()
        Using frm As New Form
            Dim bar As New miVector
            frm.Controls.AddRange({New Panel With {.Tag = "Initial data", .BackColor = Color.FromArgb(0, 159, 89)}, bar})
            frm.Show()
            bar.VB_Load()
            Dim boton As Button = bar(0)
            Assert.Equal("Initial data", boton.Text)
            Using foto As New Bitmap(boton.Width, boton.Height)
                boton.DrawToBitmap(foto, New Rectangle(Point.Empty, foto.Size))
                Dim letra As Integer = 0
                For x As Integer = 4 To foto.Width - 5
                    For y As Integer = 4 To foto.Height - 5
                        If foto.GetPixel(x, y).R > 200 Then letra += 1
                    Next
                Next
                Assert.True(letra > 50, letra.ToString())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LaVentanaCapturaUnCuadroParaImprimirlo()
        Using frm As New frmBaseA
            Dim pn As New miPanelTitulo With {.titulo = "Datos", .colorBelvovia = True, .donde = orientacion.derecha, .tamano = tamano.mediano, .Location = New Point(10, 10), .Size = New Size(200, 120)}
            Control(frm, "pnTotal").Controls.Add(pn)
            frm.Show()
            frm.Refresh()
            Application.DoEvents()

            Using foto As Bitmap = frm.CaptureCuadro(pn)
                Assert.Equal(pn.Size, foto.Size)
                ' The vertical title band (5 to 35 pixels from the left) is green, the rest white.
                Dim banda As Color = foto.GetPixel(20, 100)
                Assert.True(banda.G > banda.R + 60, banda.ToString())
                Assert.Equal(Color.White.ToArgb(), foto.GetPixel(120, 100).ToArgb())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LaVentanaBaseMiraLosLimitesDeSusCajas()
        Using frm As New frmBase
            frm.LimitesAdd("txtVzu", 100, 900, frm.ttLim("100", "900"))
            frm.LimitesAdd("txtVs", 1, 5, ">=1;<=5")
            frm.LimitesAdd("txtVzu", 200, 800, frm.ttLim("200", "800"))
            Assert.True(frm.LimitesMira("txtVzu", 200))
            Assert.False(frm.LimitesMira("txtVzu", 100))
            Assert.False(frm.LimitesMira("txtVzu", 200, 1, 0))
            Assert.True(frm.LimitesMira("txtVS", 5))
            Assert.False(frm.LimitesMira("txtApt", 50))
            Assert.Equal(">=200;<=800", frm.LimTex("TXTVZU"))
            Assert.Equal(2, frm.sacaLimites().Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LosCombosMuestranElCodigoCuandoNoHayTexto()
        Using frm As New Form, cmb As New ComboBox
            frm.Controls.Add(cmb)
            frm.Show()
            frmBaseA.IniCombo(cmb, "KA0 GD1 FF1", " ", "GD1")
            Assert.Equal("GD1", cmb.SelectedValue)
            Assert.Equal("GD1", cmb.Text)
            Assert.Equal("KA0", cmb.GetItemText(cmb.Items(0)))
        End Using
    End Sub

End Class
