' Shows the rows of dtReguladores in the dgSeleccion grid and fills a detail card for whichever
' row is current. fichaRevisada cleans up and checks the flow, velocity, pressure and sound
' inputs. Estilo builds the grid columns as single values, or as min/max pairs when a second value
' was entered. Moving the current cell sends that row through CARGAFICHA. FiltroSi and FILTRO
' narrow the table by adding clauses to DefaultView.RowFilter, and every row lookup goes through
' that same DefaultView so grid indexes match the filtered, sorted order. Failures are shown with
' msgError or rethrown as the form's objError.
Option Compare Text

Imports System.IO
Imports System.IO.Compression
Imports Unity
Imports Belvovia.PIM.API
Imports BELVOVIA.PIM.API.Models
Imports AutoMapper

Imports Belvovia.Luft.Documentation.API.Models
Imports Belvovia.Luft.Documentation.API.Client
Partial Public Class frmVRAPPS
    Inherits controles.frmBaseA

#Region "Estilos del DataGridView"
    ''' <summary>
    ''' Rebuilds the grid's columns from nothing on every call. Each miCol is built against df with
    ''' its data field, header, width and unit text. The local variables are not used afterwards.
    ''' </summary>
    Public Sub Estilo(ByRef df As controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, Me.misFiltros)
        Dim tamMin As Integer = 40
        Dim colModelo As New controles.miCol(df, "MODELO", "", tamMin, True, 1, "")

        Dim colNW As New controles.miCol(df, "NW", "NW", 35, True, 1, "")
        Dim colArea As New controles.miCol(df, "AREA", "S", 35, False, 0, "[m²]")


        ' A range is shown when either the Vs or the Vzu second box is non-zero. In that case VZU,
        ' VK and the two LWA fields each get a "-" column from their _bis field and a "+" column
        ' from the main field. Both boxes must hold numbers, since empty text cannot be converted
        ' for the comparison; fichaRevisada turns empty boxes into 0.
        If (txtVsBis.Text = 0 And CInt(txtVzuBis.Text) = 0) Then
            Dim colVzu As New controles.miCol(df, "VZU", "V", 35, False, 0, "[m³/h]")
        Else
            Dim colVzuMin As New controles.miCol(df, "VZU_BIS", "V -", 35, False, 0, "Vzu min [m³/h]")
            Dim colVzuMax As New controles.miCol(df, "VZU", "V +", 35, False, 0, "Vzu max [m³/h]")
        End If
        If (txtVsBis.Text = 0 And CInt(txtVzuBis.Text) = 0) Then
            Dim colVk As New controles.miCol(df, "VK", "vk", 35, False, 0, "[m/s]")
        Else
            Dim colVkMin As New controles.miCol(df, "VK_BIS", "vk -", 35, False, 0, "Vs min [m/s]")
            Dim colVkMax As New controles.miCol(df, "VK", "vk +", 35, False, 0, "Vs max [m/s]")
        End If
        Dim colAp As New controles.miCol(df, "AP", "Δpt", 35, False, 0, "[Pa]")

        If (txtVsBis.Text = 0 And CInt(txtVzuBis.Text) = 0) Then
            Dim colLwaSt As New controles.miCol(df, "LWAst", "Lwa[st]", 35, False, 0, "[dB(A)]")
            Dim colLwaAb As New controles.miCol(df, "LWAab", "Lwa[ab]", 35, False, 0, "[dB(A)]")
        Else
            Dim colLwaStMin As New controles.miCol(df, "LWAst_bis", "Lwa[st] -", 35, False, 0, "[dB(A)]")
            Dim colLwaStMax As New controles.miCol(df, "LWAst", "Lwa[st] +", 35, False, 0, "[dB(A)]")
            Dim colLwaAbMin As New controles.miCol(df, "LWAab_bis", "Lwa[ab] -", 35, False, 0, "[dB(A)]")
            Dim colLwaAbMax As New controles.miCol(df, "LWAab", "Lwa[ab] +", 35, False, 0, "[dB(A)]")

        End If

        ' Fits the columns to pnGrid's width minus a 15-pixel margin, after all columns exist.
        df.reCol(pnGrid.Width - 15)

    End Sub
#End Region

    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            ' While the grid rebinds there is no current row yet.
            If Me.dtReguladores.Rows.Count <= 0 OrElse dgSeleccion.CurrentRow Is Nothing Then
                Exit Sub
            End If
            ' The grid shows the DefaultView, so its row index is a position in that view. With a
            ' sort or filter active, indexing dtReguladores.Rows directly would pick the wrong
            ' row.
            Dim r As DataRow = dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(r)
        Catch ex As belvovia.datos.Excepcion.clsError
            ' CARGAFICHA rethrows every failure as a clsError, so this branch is the one that
            ' normally reports it.
            Me.msgError(ex)
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        ' Header cells report index -1 and are ignored. Nothing happens at all while withBIMLinear
        ' is set.
        If Not controles.superFrm.withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

                Dim tx As String = Me.SacaError("5206", controles.superFrm.textosTB)
                Dim aviso As New controles.frmAvisoNw(tx, "", 1, 1)
                aviso.ShowDialog()
                ' Only a Yes answer passes the current view row to almacenVRAPPS.cargaUno. The
                ' dialog is disposed whichever answer is given.
                If aviso.DialogResult = DialogResult.Yes Then
                    Call almacenVRAPPS.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                End If
                aviso.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies one result row into the detail labels, sizes the min/max panels and then calls
    ''' sacaRegulacion and the Botonera click. Every column named here must exist in the row, or the
    ''' indexer throws and the error is rethrown as objError.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)

        Try

            ' A VZU_bis of 0 marks a single operating point, so the minimum panel's controls are
            ' hidden and both panels are set to cero. Any other value shows them and gives each
            ' panel half the space. The field's text is compared as a number.
            If Lin("VZU_bis").ToString() = 0 Then
                For Each control As Control In pnMinimo.Controls
                    control.Visible = False
                Next
                pnMaximo.tamano = tamano.cero
                pnMinimo.tamano = tamano.cero

            Else
                For Each control As Control In pnMinimo.Controls
                    control.Visible = True
                Next

                pnMinimo.tamano = tamano.mitad
                pnMaximo.tamano = tamano.mitad
            End If

            rVZU.Text = String.Format("{0:#,##0}", Lin("VZU").ToString())
            Me.rVZUbis.Text = String.Format("{0:#,##0}", Lin("VZU_bis").ToString())
            Me.rVS.Text = String.Format("{0:0#.#0}", Lin("VK").ToString())
            Me.rVSbis.Text = String.Format("{0:0#.#0}", Lin("VK_bis").ToString())
            Me.rAPT.Text = String.Format("{0:#0}", Lin("AP").ToString())
            Me.rAPTbis.Text = String.Format("{0:#0}", Lin("AP").ToString())

            Me.rLPSt.Text = String.Format("{0:#0}", Lin("LPst").ToString())
            Me.rLPStBis.Text = String.Format("{0:#0}", Lin("LPst_bis").ToString())
            Me.rLPAb.Text = String.Format("{0:#0}", Lin("LPab").ToString())
            Me.rLPAbBis.Text = String.Format("{0:#0}", Lin("LPab_bis").ToString())

            Me.rLWASt.Text = String.Format("{0:#0}", Lin("LWAst").ToString())
            Me.rLwaStBis.Text = String.Format("{0:#0}", Lin("LWAst_bis").ToString())
            Me.rLWAAb.Text = String.Format("{0:#0}", Lin("LWAab").ToString())
            Me.rLwaAbBis.Text = String.Format("{0:#0}", Lin("LWAab_bis").ToString())

            ' The eight band fields F63 to F8000 come in four sets: str and ab, each with a _bis
            ' counterpart that feeds the Bis labels.
            r63St.Text = String.Format("{0:#0}", Lin("F63str").ToString())
            r125St.Text = String.Format("{0:#0}", Lin("F125str").ToString())
            r250St.Text = String.Format("{0:#0}", Lin("F250str").ToString())
            r500St.Text = String.Format("{0:#0}", Lin("F500str").ToString())
            r1000St.Text = String.Format("{0:#0}", Lin("F1000str").ToString())
            r2000St.Text = String.Format("{0:#0}", Lin("F2000str").ToString())
            r4000St.Text = String.Format("{0:#0}", Lin("F4000str").ToString())
            r8000St.Text = String.Format("{0:#0}", Lin("F8000str").ToString())

            Me.r63StBis.Text = String.Format("{0:#0}", Lin("F63str_bis").ToString())
            Me.r125StBis.Text = String.Format("{0:#0}", Lin("F125str_bis").ToString())
            Me.r250StBis.Text = String.Format("{0:#0}", Lin("F250str_bis").ToString())
            Me.r500StBis.Text = String.Format("{0:#0}", Lin("F500str_bis").ToString())
            Me.r1000StBis.Text = String.Format("{0:#0}", Lin("F1000str_bis").ToString())
            Me.r2000StBis.Text = String.Format("{0:#0}", Lin("F2000str_bis").ToString())
            Me.r4000StBis.Text = String.Format("{0:#0}", Lin("F4000str_bis").ToString())
            Me.r8000StBis.Text = String.Format("{0:#0}", Lin("F8000str_bis").ToString())

            r63Ab.Text = String.Format("{0:#0}", Lin("F63ab").ToString())
            r125Ab.Text = String.Format("{0:#0}", Lin("F125ab").ToString())
            r250Ab.Text = String.Format("{0:#0}", Lin("F250ab").ToString())
            r500Ab.Text = String.Format("{0:#0}", Lin("F500ab").ToString())
            r1000Ab.Text = String.Format("{0:#0}", Lin("F1000ab").ToString())
            r2000Ab.Text = String.Format("{0:#0}", Lin("F2000ab").ToString())
            r4000Ab.Text = String.Format("{0:#0}", Lin("F4000ab").ToString())
            r8000Ab.Text = String.Format("{0:#0}", Lin("F8000ab").ToString())

            Me.r63AbBis.Text = String.Format("{0:#0}", Lin("F63ab_bis").ToString())
            Me.r125AbBis.Text = String.Format("{0:#0}", Lin("F125ab_bis").ToString())
            Me.r250AbBis.Text = String.Format("{0:#0}", Lin("F250ab_bis").ToString())
            Me.r500AbBis.Text = String.Format("{0:#0}", Lin("F500ab_bis").ToString())
            Me.r1000AbBis.Text = String.Format("{0:#0}", Lin("F1000ab_bis").ToString())
            Me.r2000AbBis.Text = String.Format("{0:#0}", Lin("F2000ab_bis").ToString())
            Me.r4000AbBis.Text = String.Format("{0:#0}", Lin("F4000ab_bis").ToString())
            Me.r8000AbBis.Text = String.Format("{0:#0}", Lin("F8000ab_bis").ToString())

            Me.txtVZUmin.Text = String.Format("{0:#,##0}", Lin("VZUmin").ToString())
            Me.txtVZUMax.Text = String.Format("{0:#,##0}", Lin("VZUmax").ToString())

            sacaRegulacion(Lin)

            Me.Botonera.BontonClick(Me.spnResultado.Tag)

        Catch ex As belvovia.datos.Excepcion.clsError
            ' Callers always receive a clsError: one that is already a clsError passes through
            ' unchanged, and anything else is stored in objError and thrown.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#Region "Filtros"
    ''' <summary>
    ''' An empty Valor clears both the filter and its message. Otherwise the clause is appended with
    ''' AND. For example, an existing "NW=100" plus "AP=50" becomes "NW=100 AND AP=50", and Texto is
    ''' appended to msjFiltro the same way.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, Texto As String)

        Try

            If Valor = "" Then

                msjFiltro.Text = ""
                Me.dtReguladores.DefaultView.RowFilter = ""
            Else
                If Me.dtReguladores.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                Me.dtReguladores.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            ' The visible-row count is refreshed after both clearing and narrowing.
            Me.msjTotal.Text = Me.SacaError("5203", controles.superFrm.textosTB) & ":" & Me.dtReguladores.DefaultView.Count

        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a filter clause from the current cell's column and value and hands it to FILTRO.
    ''' </summary>
    Private Sub FiltroSi()
        Try


            Dim columna As New ColumnaFiltro()
            ' An empty view has no cell to filter on.
            If Me.dtReguladores.DefaultView.Count < 1 Then
                Exit Sub
            End If
            Dim Valor As String = ""
            Dim Texto As String = ""
            Dim c As DataGridViewCell = Me.dgSeleccion.CurrentCell
            columna.nombre = c.DataGridView.Columns(c.ColumnIndex).Name
            Dim Head As String = c.DataGridView.Columns(c.ColumnIndex).HeaderText

            ' Only columns listed in misFiltros, matched through columna.esColumna, can be
            ' filtered. A column that already has a clause is skipped, so filtering the same
            ' column twice is a no-op.
            If Array.Exists(Me.misFiltros, New Predicate(Of String)(AddressOf columna.esColumna)) Then
                ' The test looks for the column's clause (name followed by =), so "VZU" does not
                ' count as filtered while "VZU_BIS=..." is.
                If Not (" AND " & Me.dtReguladores.DefaultView.RowFilter).Contains(" AND " & columna.nombre & "=") Then  'No filtres par esa propiedad
                    If c.ValueType.Name = "String" Then
                        ' Single quotes are doubled for the RowFilter string literal, so O'Neil
                        ' becomes NOMBRE='O''Neil'.
                        Valor = String.Format("{0}='{1}'", columna.nombre, Convert.ToString(c.Value).Replace("'", "''"))
                    Else
                        ' Invariant culture keeps a decimal point in the clause. A value of 2.5
                        ' gives VK=2.5 even where the UI culture writes 2,5, which RowFilter would
                        ' not read as a single number.
                        Valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna.nombre, c.Value)
                    End If

                    ' The header text and raw value go to the message, with a trailing space
                    ' separating successive filters.
                    Texto = String.Format("{0}={1} ", Head, c.Value)
                End If
            End If

            If Valor <> "" Then
                FILTRO(Valor, Texto)
            End If
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try

    End Sub

#End Region

    Private Sub Navegar(ByVal ruta As String)
        Try
            ' A path that does not exist navigates to an empty string instead.
            Me.visorHtml.Navigate(If(File.Exists(ruta), ruta, ""))
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            ' Non-clsError failures are tagged "Configurador" before display.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Normalizes the paired inputs and validates them, focusing the first bad box and throwing.
    ''' For each pair, empty boxes become 0 and a lone second value moves into the main box. Equal
    ''' values collapse to a single point, and swapped values are reordered so the main box holds
    ''' the larger.
    ''' </summary>
    Private Sub fichaRevisada()

        Try

            ' se debe dar caracter numerico 
            limitesForm()
            ' Example: Vzu empty and VzuBis 300 gives Vzu 0, then Vzu 300. The two are now equal,
            ' so VzuBis becomes 0 and the single value ends up in the main box. The copy must come
            ' before the equality test for this to work.
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If Me.txtVzuBis.Text = "" Then txtVzuBis.Text = 0
            If txtVzu.Text = 0 And txtVzuBis.Text <> 0 Then
                txtVzu.Text = Me.txtVzuBis.Text
            End If
            If txtVzu.Text = txtVzuBis.Text Then
                txtVzuBis.Text = 0
            End If
            ' Example: Vzu 500 and VzuBis 800 are swapped to 800 and 500, so the "+" box is the
            ' maximum and the "-" box the minimum. The Vzu pair is swapped through Integer
            ' variables, and the Vs pair through Double.
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                Dim InVzu As Integer = txtVzu.Text
                Dim InVzuBIS As Integer = txtVzuBis.Text
                txtVzu.Text = InVzuBIS
                txtVzuBis.Text = InVzu
            End If
            If txtVs.Text = "" Then txtVs.Text = 0
            If Me.txtVsBis.Text = "" Then txtVsBis.Text = 0
            If txtVs.Text = 0 And txtVsBis.Text <> 0 Then
                txtVs.Text = Me.txtVsBis.Text
            End If
            If txtVs.Text = txtVsBis.Text Then
                txtVsBis.Text = 0
            End If
            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim InVs As Double = txtVs.Text
                Dim InVsBIS As Double = txtVsBis.Text
                txtVs.Text = InVsBIS
                txtVsBis.Text = InVs
            End If
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0
            ' Index 0 validates by flow (Vzu); any other choice validates by velocity (Vs). Only
            ' the chosen pair is checked.
            If (cmbCalculo.SelectedIndex = 0) Then
                ' The main value is mandatory and must pass LimitesMira. The second value is
                ' optional and is only checked when non-zero.
                If txtVzu.Text = 0 OrElse Not txtVzu.LimitesMira Then
                    txtVzu.Focus()
                    Throw New Exception(Me.SacaError("5201", controles.superFrm.textosTB) & " Vzu +" & vbCrLf & vbCrLf & txtVzu.limiteText)
                End If
                If txtVzuBis.Text <> 0 Then
                    If Not txtVzuBis.LimitesMira Then
                        txtVzuBis.Focus()
                        Throw New Exception(Me.SacaError("5201", controles.superFrm.textosTB) & " Vzu -" & vbCrLf & vbCrLf & txtVzuBis.limiteText)
                    End If
                End If
            Else

                If txtVs.Text = 0 OrElse Not txtVs.LimitesMira Then
                    txtVs.Focus()
                    Throw New Exception(Me.SacaError("5201", controles.superFrm.textosTB) & " Vs +" & vbCrLf & vbCrLf & txtVs.limiteText)
                End If
                If txtVsBis.Text <> 0 Then
                    If Not txtVsBis.LimitesMira Then
                        txtVsBis.Focus()
                        Throw New Exception(Me.SacaError("5201", controles.superFrm.textosTB) & " Vs -" & vbCrLf & vbCrLf & txtVsBis.limiteText)
                    End If
                End If
            End If
            ' Total pressure is always required, whichever calculation mode is selected.
            If txtApt.Text = 0 OrElse Not txtApt.LimitesMira Then
                txtApt.Focus()
                Throw New Exception(Me.SacaError("5201", controles.superFrm.textosTB) & " Apt " & vbCrLf & vbCrLf & txtApt.limiteText)
            End If

            ' The sound limits are optional. A 0 means no limit and skips the range check.
            If txtLwaST.Text <> 0 Then
                If Not txtLwaST.LimitesMira Then
                    txtLwaST.Focus()
                    Throw New Exception(Me.SacaError("5201", controles.superFrm.textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & txtLwaST.limiteText)
                End If
            End If
            If txtLwaAB.Text <> 0 Then
                If Not txtLwaAB.LimitesMira Then
                    txtLwaAB.Focus()
                    Throw New Exception(Me.SacaError("5201", controles.superFrm.textosTB) & " Lwa (AB) " & vbCrLf & vbCrLf & txtLwaAB.limiteText)
                End If
            End If

        Catch ex As belvovia.datos.Excepcion.clsError
            ' Same contract as CARGAFICHA: validation messages reach the caller wrapped in
            ' objError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
