''' <summary>
''' Number entry and limit checks of mCaja, the input box of every product form, and the column
''' fitting and cell formatting of the miDGW grid.
''' </summary>
Public Class Cajas

    ''' <summary>
    ''' Sends one key press to the box's numeros handler, with the box itself as sender, and returns
    ''' True when the handler leaves the key unhandled, so True means the key gets into the box.
    ''' </summary>
    Private Shared Function Tecla(caja As mCaja, c As Char) As Boolean
        Dim e As New KeyPressEventArgs(c)
        Dim remitente As Object = caja
        caja.numeros(remitente, e)
        Return Not e.Handled
    End Function

    <Fact>
    Public Sub LaCajaNumericaSoloAdmiteNumeros()
        ' With decimals allowed and negatives not, digits, backspace (ChrW 8) and a first comma
        ' pass, while a letter, a minus and Enter (ChrW 13) are stopped.
        Dim caja As New mCaja With {.conTexto = False, .conDecimal = True, .conNegativo = False, .Text = "12"}
        Assert.True(Tecla(caja, "7"c))
        Assert.True(Tecla(caja, ChrW(8)))
        Assert.True(Tecla(caja, ","c))
        Assert.False(Tecla(caja, "a"c))
        Assert.False(Tecla(caja, "-"c))
        Assert.False(Tecla(caja, ChrW(13)))
        ' Once the text already holds a comma, a second one is refused.
        caja.Text = "12,5"
        Assert.False(Tecla(caja, ","c))

        ' Without decimals the comma is refused; the minus passes on empty text but not a second
        ' time once "-3" is there.
        Dim entera As New mCaja With {.conTexto = False, .conDecimal = False, .conNegativo = True, .Text = ""}
        Assert.False(Tecla(entera, ","c))
        Assert.True(Tecla(entera, "-"c))
        entera.Text = "-3"
        Assert.False(Tecla(entera, "-"c))
    End Sub

    <Fact>
    Public Sub LaCajaMiraSusLimites()
        ' The range is 100 to 900 with 0 as the exception value; the cases below pin how each
        ' argument set of LimitesMira judges "100" and "901".
        Dim caja As New mCaja With {.conTexto = False, .limiteMinimo = 100, .limiteMaximo = 900, .valorExcepcion = 0}
        caja.Text = "100"
        Assert.True(caja.LimitesMira(0, 0))
        Assert.False(caja.LimitesMira(1, 0))
        caja.Text = "901"
        Assert.False(caja.LimitesMira())
        Assert.True(caja.LimitesMira(0, 2))
        ' With 901 made the exception value and True as third argument, 901 passes, and limiteText
        ' names it after the range.
        caja.valorExcepcion = 901
        Assert.True(caja.LimitesMira(0, 0, True))
        Assert.Equal(">= 100 ; <= 900 and 901", caja.limiteText)

        ' A box with no limits set reports False for "5".
        Dim sinLimites As New mCaja With {.conTexto = False, .Text = "5"}
        Assert.False(sinLimites.LimitesMira())
    End Sub

    <Fact>
    Public Sub UnaCajaVaciaOSoloConElSignoNoPasaLosLimites()
        ' Neither an empty box nor a lone minus sign counts as a number within -10 to 900.
        Dim caja As New mCaja With {.conTexto = False, .conNegativo = True, .limiteMinimo = -10, .limiteMaximo = 900}
        caja.Text = ""
        Assert.False(caja.LimitesMira())
        caja.Text = "-"
        Assert.False(caja.LimitesMira())
    End Sub

    <Fact>
    Public Sub LaRejillaAjustaColumnasYFormateaCeldas()
        Dim dt As New DataTable
        dt.Columns.Add("VZU", GetType(Double))
        dt.Columns.Add("VSI", GetType(Double))
        dt.Columns.Add("equmov_resultado", GetType(Boolean))
        dt.Rows.Add(250, 3.1, True)
        dt.Rows.Add(400, 1.5, False)

        Using frm As New Form, dg As New miDGW
            dg.colorBelvovia = True
            dg.miStilo()
            Dim c1 As New miCol(dg, "VZU", "Vzu", 100, False, alin.derecha, "", True, False, Nothing, "#,##0")
            Dim c2 As New miCol(dg, "VSI", "Vsi", 200, False, alin.centro)
            Dim c3 As New miCol(dg, "equmov_resultado", "Ok", 50, False, alin.izquierda)
            frm.Controls.Add(dg)
            dg.DataSource = dt
            frm.Show()

            ' Widths 100, 200 and 50 fitted to 408 pixels: factor (408 - 8) / (4 + 350).
            dg.reCol(408)
            ' With the factor 400 / 354 ≈ 1.1299, the widths 112.99, 225.99 and 56.50 come out as
            ' 113, 226 and 56.
            Assert.Equal({113, 226, 56}, {c1.Width, c2.Width, c3.Width})

            Assert.Equal(DataGridViewContentAlignment.MiddleRight, c1.DefaultCellStyle.Alignment)
            Assert.Equal(DataGridViewContentAlignment.MiddleCenter, c2.DefaultCellStyle.Alignment)
            ' A True cell shows "Ok" and a False cell shows "--".
            Assert.Equal("Ok", dg.Rows(0).Cells(2).FormattedValue)
            Assert.Equal("--", dg.Rows(1).Cells(2).FormattedValue)
        End Using
    End Sub

    <Fact>
    Public Sub LaRejillaMuestraCeldasVacias()
        Dim dt As New DataTable
        dt.Columns.Add("VSI", GetType(Double))
        dt.Columns.Add("equmov_resultado", GetType(Boolean))
        dt.Rows.Add(DBNull.Value, DBNull.Value)

        Using frm As New Form, dg As New miDGW
            dg.miStilo()
            Dim c1 As New miCol(dg, "VSI", "Vsi", 100, False, alin.centro)
            Dim c2 As New miCol(dg, "equmov_resultado", "Ok", 50, False, alin.izquierda)
            frm.Controls.Add(dg)
            dg.DataSource = dt
            frm.Show()

            ' A DBNull double shows as an empty cell, while a DBNull boolean shows "--" like
            ' False.
            Assert.Equal("", dg.Rows(0).Cells(0).FormattedValue)
            Assert.Equal("--", dg.Rows(0).Cells(1).FormattedValue)
        End Using
    End Sub

End Class
