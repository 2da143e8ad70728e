' Shows a table of product rows as a pivot grid, with one grid row per ejeFila value and one
' column per ejeColumna value, and each cell holding the measure the user picked (VZU, VS, AP or
' LWAstr). On load, on each measure button and on each tolerance change, the same three steps run
' in order: colorines writes a COLOR code into every source row, transformer rebuilds dtTraDatos
' from dtDatos, and actGrid binds it with a style whose cells FormatGridCells paints from
' SacaColor. The four limit arrays share one layout: index 0 is the requested target and indexes 1
' and 2 are the minimum and maximum. tx100 scales a target by the percent typed in txtTolera.
' Clicking a cell finds the source row by its two axis values and cargaficha fills the detail
' boxes; Option Compare Text makes string comparisons here, such as the button names in btn_Click,
' case-insensitive.
Option Compare Text

Imports System.Windows.Forms.DataGrid

Public Class frmDatosBKQ
    Inherits belvovia.controles.frmBase

    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Source rows: besides both axis columns, the code reads VZU, VS, AP, LWAstr, MODELO and
    ''' F63str to F8000str from them, and colorines adds COLOR if it is missing.
    ''' </summary>
    Protected dtDatos As New DataTable
    ''' <summary>
    ''' Pivot table rebuilt from scratch by transformer; its TableName is the measure name, which
    ''' actGrid also uses as the style's MappingName.
    ''' </summary>
    Protected dtTraDatos As DataTable

    ''' <summary>
    ''' Text shown at the start of lblMensaje.
    ''' </summary>
    Protected miTipo As String
    ''' <summary>
    ''' Name of the dtDatos column currently shown in the grid; REGENERA reuses it so a tolerance
    ''' change keeps the same measure.
    ''' </summary>
    Dim ultimo As String
    ''' <summary>
    ''' Index 0 is the target, 1 the minimum and 2 the maximum, as mensaje shows them; a target of 0
    ''' means that measure was not requested.
    ''' </summary>
    Dim VZUlim() As Integer
    Dim APlim() As Integer
    Dim VSlim() As Double
    Dim LWAlim() As Integer

    ''' <summary>
    ''' The columns that the grid pivots by: one row per value of ejeFila, one column per value of
    ''' ejeColumna. Width B by height H here; frmDatosBKR pivots round dampers by NW and L.
    ''' </summary>
    Protected Overridable ReadOnly Property ejeFila As String = "B"
    ''' <summary>
    ''' Values of this column become column names in dtTraDatos, and Grid_Click and FormatGridCells
    ''' turn those names back into numbers with CInt, so they must be integer text.
    ''' </summary>
    Protected Overridable ReadOnly Property ejeColumna As String = "H"

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The table and arrays are reference types, so the form works on the caller's own objects; the
    ''' COLOR column that colorines adds ends up in the caller's table.
    ''' </summary>
    Public Sub New(ByRef misDatos As DataTable, ByRef tipo As String, ByRef VZUlm() As Integer, ByRef VSlm() As Double, ByRef APlm() As Integer, ByRef LWAlm() As Integer)
        Me.New()
        dtDatos = misDatos
        miTipo = tipo

        VZUlim = VZUlm
        APlim = APlm
        VSlim = VSlm
        LWAlim = LWAlm

    End Sub
    ''' <summary>
    ''' This overload leaves the four limit arrays Nothing; REGENERA returns early when they are,
    ''' but Load indexes them directly.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#End Region


    ''' <summary>
    ''' colorines must run before actGrid, because the cell handler only reads COLOR when the grid
    ''' paints; the first view shows VZU.
    ''' </summary>
    Private Sub frmMemoria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            ' The translation set is keyed by the form's Name.
            idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(belvovia.controles.superFrm.idioma, Me.Name)
            CargarIdiomas()

            Me.IniTBLineas()
            Me.Location = New Point(0, 0)

            Me.mensaje()
            Me.colorines()
            'primera vez
            ultimo = "VZU"
            Me.transformer(ultimo)
            actGrid(ultimo, AddressOf FormatGridCells)

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Configurador"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            Me.revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.revisaTT(Me, idiomaForm.getListadoDT)
            ' The window title comes from miTitulo after it has been translated.
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            Me.objError.MsgAnexo = "Tecnico"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub txtRIsd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTolera.KeyPress
        Dim iKey As Integer = CInt(Asc(e.KeyChar))
        Select Case iKey
            Case 8 '(backspace)
                'se permite borrar
            Case 13 '(enter)
            Case 48 To 57 '(0 a 9)
                'se permiten  los numeros
            Case Else
                iKey = 48
        End Select
        If iKey = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub
    Private Sub txtTolera_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTolera.TextChanged
        ' Non-numeric text, such as an empty box or a lone minus sign, does not rebuild anything.
        If IsNumeric(txtTolera.Text) Then REGENERA()
    End Sub
    Private Sub REGENERA()
        ' Assigning Text raises TextChanged again, so a reset re-enters REGENERA with 0 before
        ' this call goes on.
        If txtTolera.Text = "" Then txtTolera.Text = 0
        If CDbl(txtTolera.Text) < -10 Or CDbl(txtTolera.Text) > 10 Then txtTolera.Text = 0
        ' The arrays are Nothing when the form was built without the limits, which makes the rest
        ' a no-op.
        If VZUlim Is Nothing Then Exit Sub
        If VSlim Is Nothing Then Exit Sub
        If APlim Is Nothing Then Exit Sub
        If LWAlim Is Nothing Then Exit Sub


        ' The requested target is the first nonzero one, in the order VZU, VS, LWA, AP. Its own
        ' box is left as it is, and the other three show their tolerance-adjusted targets, or
        ' blank when the tolerance does not change them. Example: APlim(0)=200 and tolerance 5
        ' give 210; tolerance 0 gives 200, which equals the target, so the box is blank. VZU is
        ' compared with > instead of <>, so a negative tolerance also leaves that box blank.
        If VZUlim(0) <> 0 Then
            toVs.Text = IIf(VSlim(0) <> tx100(VSlim(0)), tx100(VSlim(0)), "")
            toAp.Text = IIf(APlim(0) <> tx100(APlim(0)), tx100(APlim(0)), "")
            toLWA.Text = IIf(LWAlim(0) <> tx100(LWAlim(0)), tx100(LWAlim(0)), "")
        ElseIf VSlim(0) <> 0 Then
            toVZU.Text = IIf(VZUlim(0) > tx100(VZUlim(0)), tx100(VZUlim(0)), "")
            toAp.Text = IIf(APlim(0) <> tx100(APlim(0)), tx100(APlim(0)), "")
            toLWA.Text = IIf(LWAlim(0) <> tx100(LWAlim(0)), tx100(LWAlim(0)), "")
        ElseIf LWAlim(0) <> 0 Then
            toVZU.Text = IIf(VZUlim(0) > tx100(VZUlim(0)), tx100(VZUlim(0)), "")
            toVs.Text = IIf(VSlim(0) <> tx100(VSlim(0)), tx100(VSlim(0)), "")
            toAp.Text = IIf(APlim(0) <> tx100(APlim(0)), tx100(APlim(0)), "")
        ElseIf APlim(0) <> 0 Then
            toVZU.Text = IIf(VZUlim(0) > tx100(VZUlim(0)), tx100(VZUlim(0)), "")
            toVs.Text = IIf(VSlim(0) <> tx100(VSlim(0)), tx100(VSlim(0)), "")
            toLWA.Text = IIf(LWAlim(0) <> tx100(LWAlim(0)), tx100(LWAlim(0)), "")
        End If

        ' Same refresh sequence as btn_Click, with the measure last chosen.
        Me.colorines()
        Me.transformer(ultimo)
        Me.actGrid(ultimo, AddressOf Me.FormatGridCells)
    End Sub
    Sub IniTBLineas()
        ' The handler is wired here rather than with a Handles clause, so it is only active once
        ' Load has called this.
        AddHandler tbDatos.ButtonClick, New System.Windows.Forms.ToolBarButtonClickEventHandler(AddressOf Me.tbDatos_ButtonClick)
    End Sub

    Protected Sub tbDatos_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        ' Buttons are picked by position: index 0 prints, index 1 closes the form.
        Select Case tbDatos.Buttons.IndexOf(e.Button)
            Case 0
                Call Imprime()
                PrintDocument1.Print()
            Case 1
                Me.Close()
        End Select
    End Sub

    Private Sub Imprime()
        Try
            ' Print_Cuadro runs on pnImprimir while the four measure buttons are hidden and
            ' picBelvovia is visible; the next lines restore both states.
            btnVZU.Visible = False : btnVS.Visible = False : btnLWA.Visible = False : btnAPT.Visible = False
            picBelvovia.Visible = True
            Me.Print_Cuadro(Me.pnImprimir, False)
            btnVZU.Visible = True : btnVS.Visible = True : btnLWA.Visible = True : btnAPT.Visible = True
            picBelvovia.Visible = False
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Configurador"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the pivot table through its sorted, read-only DefaultView and builds one table style
    ''' for it; handler is attached to every data column so cell colors come from the caller's
    ''' callback.
    ''' </summary>
    Protected Sub actGrid(ByVal valor As String, ByVal handler As belvovia.controles.FormatCellEventHandler)
        Try
            Me.dgAlmacen.DataSource = Me.dtTraDatos
            ' The grid rows follow ascending ejeFila, and Grid_Click and dg_Paint read through
            ' this same view, so their row indexes match what is shown.
            Me.dtTraDatos.DefaultView.Sort = ejeFila & " ASC"
            Me.dgAlmacen.DataSource.DefaultView.AllowNew = False
            Me.dgAlmacen.DataSource.DefaultView.AllowDelete = False
            Me.dgAlmacen.DataSource.DefaultView.AllowEdit = False

            ' The old style is removed first, so only the style for the current measure is left.
            dgAlmacen.TableStyles.Clear()

            ' Style the grid
            Dim tableStyle As New DataGridTableStyle
            ' A DataGrid applies a table style only when MappingName matches the bound table's
            ' name, which transformer set to this same valor.
            tableStyle.MappingName = valor

            dgAlmacen.FlatMode = True

            dgAlmacen.CaptionVisible = False
            tableStyle.ReadOnly = True
            tableStyle.RowHeaderWidth = 40

            tableStyle.HeaderBackColor = Color.FromArgb(70, 75, 80)
            tableStyle.HeaderForeColor = Color.White

            tableStyle.BackColor = Color.White
            tableStyle.GridLineStyle = DataGridLineStyle.Solid
            tableStyle.GridLineColor = Color.FromArgb(70, 75, 80)
            tableStyle.SelectionBackColor = Color.FromArgb(156, 156, 156)


            Dim Column As DataColumn
            For Each Column In dtTraDatos.Columns
                ' Only data columns get the SetCellFormat handler, so the axis column at ordinal 0
                ' is never colored; dg_Paint writes its values into the row header instead.
                If Column.Ordinal = 0 Then
                    Dim oCol As New belvovia.controles.miColcolorin(Column.Ordinal, tableStyle, Column.ColumnName, "", "0", "I", "", "")
                Else
                    ' Division binds tighter than subtraction, so this is Width / Count + 1; for
                    ' an 800-pixel grid with 9 columns that is about 89.9.
                    Dim oCol As New belvovia.controles.miColcolorin(Column.Ordinal, tableStyle, Column.ColumnName, Column.ColumnName, ((dgAlmacen.Width / dtTraDatos.Columns.Count - 1) + 2), "D", "", "")
                    AddHandler oCol.SetCellFormat, handler
                End If
            Next

            dgAlmacen.TableStyles.Add(tableStyle)
            dgAlmacen.Refresh()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Configurador"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub dg_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgAlmacen.Paint
        Dim currentRow As Integer = 0
        ' Every row is assumed to be as tall as row 0, plus 1 pixel of grid line.
        Dim rowHeight As Integer = dgAlmacen.GetCellBounds(currentRow, 0).Height + 1
        Dim y_pos As Integer = dgAlmacen.GetCellBounds(currentRow, 0).Top + 2

        ' The CurrencyManager gives the number of rows in the bound view, which ends the loop when
        ' there are fewer rows than fit on screen.
        Dim cm As CurrencyManager = CType(Me.BindingContext(dgAlmacen.DataSource, dgAlmacen.DataMember), CurrencyManager)
        ' Writes the axis caption, for example "B * H", in the top-left corner cell.
        e.Graphics.DrawString(ejeFila & " * " & ejeColumna, dgAlmacen.Font, New SolidBrush(Color.White), 10, 4)
        Do Until y_pos >= (dgAlmacen.Height - rowHeight) OrElse currentRow >= cm.Count
            ' Draws each row's axis value in the row header, stepping down one row height until
            ' the grid's bottom edge or the last row.
            e.Graphics.DrawString(CStr(dgAlmacen.Item(currentRow, 0)), dgAlmacen.Font, New SolidBrush(Color.White), 12, y_pos)

            y_pos += rowHeight
            currentRow += 1
        Loop

    End Sub
    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgAlmacen.MouseDown
        Try
            ' Only clicks on data cells load a record; headers and empty space are ignored.
            Dim info As HitTestInfo = dgAlmacen.HitTest(e.X, e.Y)
            Dim miB As Integer
            Dim miH As Integer

            Select Case info.Type
                Case HitTestType.Cell
                    ' The column name is the ejeColumna value and column 0 of the sorted view row
                    ' is the ejeFila value; clicking the row labelled 300 under column "400" calls
                    ' cargaficha(300, 400).
                    miH = CInt(Me.dtTraDatos.Columns(info.Column).ColumnName)
                    miB = Me.dtTraDatos.DefaultView.Item(info.Row).Row(0)
                    Me.cargaficha(miB, miH)
            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Compuertas"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    'actualizaEtiquetas
    Public Sub cargaficha(ByVal b As Integer, ByVal h As Integer)

        Try
            'buscas en la prefdams la linea b,h 
            Dim miLinea() As DataRow = dtDatos.Select(ejeFila & " = " & b & " AND " & ejeColumna & "=" & h)

            'crear controles
            If miLinea.Length > 0 Then
                txtVzu.Text = miLinea(0)!VZU

                txtVS.Text = miLinea(0)!VS
                txtAp.Text = miLinea(0)!AP
                txtLwa.Text = miLinea(0)!LWAstr


                ' A value outside the limits at indexes 1 and 2 is replaced by the bound it
                ' crosses: with a VZU of 150 and a minimum of 200 the box shows "<200".
                If CInt(txtVzu.Text) < CInt(Me.VZUlim(1).ToString.Trim) Then
                    txtVzu.Text = "<" & Me.VZUlim(1).ToString.Trim
                ElseIf CInt(txtVzu.Text) > CInt(Me.VZUlim(2).ToString.Trim) Then
                    txtVzu.Text = ">" & Me.VZUlim(2).ToString.Trim
                End If

                If CDbl(txtVS.Text) < CDbl(Me.VSlim(1).ToString.Trim) Then
                    txtVS.Text = "<" & Me.VSlim(1).ToString.Trim
                ElseIf CDbl(txtVS.Text) > CDbl(Me.VSlim(2).ToString.Trim) Then
                    txtVS.Text = ">" & Me.VSlim(2).ToString.Trim
                End If

                If CInt(txtAp.Text) < CInt(Me.APlim(1).ToString.Trim) Then
                    txtAp.Text = "<" & Me.APlim(1).ToString.Trim
                ElseIf CInt(txtAp.Text) > CInt(Me.APlim(2).ToString.Trim) Then
                    txtAp.Text = ">" & Me.APlim(2).ToString.Trim
                End If

                If CInt(txtLwa.Text) < CInt(Me.LWAlim(1).ToString.Trim) Then
                    txtLwa.Text = "<" & Me.LWAlim(1).ToString.Trim
                ElseIf CInt(txtLwa.Text) > CInt(Me.LWAlim(2).ToString.Trim) Then
                    txtLwa.Text = ">" & Me.LWAlim(2).ToString.Trim
                End If


                ' Two lines: the model name, then the size, for example "B(300mm) X H(400mm)".
                lblProducto.Text = miLinea(0)!MODELO.ToString & Space(10) & ControlChars.NewLine
                lblProducto.Text &= ejeFila & "(" & miLinea(0)(ejeFila).ToString.Trim & "mm) X " & ejeColumna & "(" & miLinea(0)(ejeColumna).ToString.Trim & "mm)"

                ' The octave-band values are parsed from text and shown rounded to whole numbers
                ' by the "#0" format.
                txt63res1.Text = Format(CDbl(miLinea(0)!F63str.ToString), "#0")
                txt125res1.Text = Format(CDbl(miLinea(0)!F125str.ToString), "#0")
                txt250res1.Text = Format(CDbl(miLinea(0)!F250str.ToString), "#0")
                txt500res1.Text = Format(CDbl(miLinea(0)!F500str.ToString), "#0")
                txt1000res1.Text = Format(CDbl(miLinea(0)!F1000str.ToString), "#0")
                txt2000res1.Text = Format(CDbl(miLinea(0)!F2000str.ToString), "#0")
                txt4000res1.Text = Format(CDbl(miLinea(0)!F4000str.ToString), "#0")
                txt8000res1.Text = Format(CDbl(miLinea(0)!F8000str.ToString), "#0")

            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Configurador"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub FormatGridCells(ByVal sender As Object, ByVal e As belvovia.controles.DataGridFormatCellEventArgs)
        Try


            ' Skips the axis column and cells with no source row for that pair, which transformer
            ' leaves as DBNull; those keep the grid's default colors.
            If e.Column > 0 And Not IsDBNull(dgAlmacen.Item(e.Row, e.Column)) Then
                ' Recovers the two axis values the same way Grid_Click does.
                Dim miB As Integer = CInt(dgAlmacen.Item(e.Row, 0))
                Dim miH As Integer = CInt(Me.dtTraDatos.Columns(e.Column).ColumnName)


                ' Codes come from colorines: 0 is green on light green, 11 orange-red on peach, 13
                ' orange-red on light green and 14 orange-red on khaki; any other code keeps the
                ' default brushes.
                Select Case Me.SacaColor(miB, miH)
                    Case 0
                        e.ForeBrush = New SolidBrush(Color.FromArgb(0, 159, 89))
                        e.BackBrush = New SolidBrush(Color.FromArgb(210, 238, 224))
                    Case 11
                        e.ForeBrush = System.Drawing.Brushes.OrangeRed
                        e.BackBrush = System.Drawing.Brushes.PeachPuff
                    Case 13
                        e.ForeBrush = System.Drawing.Brushes.OrangeRed
                        e.BackBrush = New SolidBrush(Color.FromArgb(210, 238, 224))
                    Case 14
                        e.ForeBrush = System.Drawing.Brushes.OrangeRed
                        e.BackBrush = System.Drawing.Brushes.Khaki
                    Case 12
                End Select
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Configurador"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the COLOR of the first source row with this pair of axis values, or 0 when there is
    ''' none; after an exception the function falls through and returns the Integer default, also 0.
    ''' </summary>
    Public Function SacaColor(ByVal b As Integer, ByVal h As Integer) As Integer
        Try
            Dim miLinea() As DataRow = dtDatos.Select(ejeFila & " = " & b & " AND " & ejeColumna & "=" & h)
            If miLinea.Length > 0 Then
                Return miLinea(0)!COLOR
            Else
                Return 0
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Configurador"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try

    End Function

    Protected Sub colorines()
        Dim miLinea As DataRow
        Try
            ' AcceptChanges after adding the column leaves no pending change on the table from
            ' this step.
            If Not dtDatos.Columns.Contains("COLOR") Then
                dtDatos.Columns.Add("COLOR", GetType(Integer))
                dtDatos.AcceptChanges()
            End If
            ' Codes are applied in increasing priority, each overriding the previous one: 0, then
            ' 13, then 14, then 11.
            For Each miLinea In Me.dtDatos.Rows
                miLinea!COLOR = 0
                ' 13 marks a measure other than the requested target that is above its own target
                ' but not above its maximum. Which measures are checked depends on the target:
                ' with VZU or VS, LWA and AP are checked; with LWA, the other three; with AP, LWA,
                ' VS and VZU.
                If VZUlim(0) <> 0 Or VSlim(0) <> 0 Then
                    If (LWAlim(0) <> 0 AndAlso miLinea!LWAstr > LWAlim(0) And miLinea!LWAstr <= LWAlim(2)) _
                    Or (APlim(0) <> 0 AndAlso miLinea!AP > APlim(0) And miLinea!AP <= APlim(2)) Then
                        miLinea!COLOR = 13
                    End If
                ElseIf LWAlim(0) <> 0 Then
                    If (APlim(0) <> 0 AndAlso miLinea!AP > APlim(0) And miLinea!AP <= APlim(2)) _
                    Or (VSlim(0) <> 0 AndAlso miLinea!VS > VSlim(0) And miLinea!VS <= VSlim(2)) _
                    Or (VZUlim(0) <> 0 AndAlso miLinea!VZU > VZUlim(0) And miLinea!VZU <= VZUlim(2)) Then
                        miLinea!COLOR = 13
                    End If
                ElseIf APlim(0) <> 0 Then
                    If (LWAlim(0) <> 0 AndAlso miLinea!LWAstr > LWAlim(0) And miLinea!LWAstr <= LWAlim(2)) _
        Or (VSlim(0) <> 0 AndAlso miLinea!VS > VSlim(0) And miLinea!VS <= VSlim(2)) _
        Or (VZUlim(0) <> 0 AndAlso miLinea!VZU > VZUlim(0) And miLinea!VZU <= VZUlim(2)) Then
                        miLinea!COLOR = 13
                    End If
                End If
                ' The same tests against the tolerance-scaled target give 14. Example with an AP
                ' target of 100, tolerance 10 and maximum 300: AP 105 stays 13, AP 120 becomes 14
                ' and AP 350 passes neither test.
                If VZUlim(0) <> 0 Or VSlim(0) <> 0 Then
                    ' CInt picks the Integer overload of tx100; the VS checks below use the Double
                    ' overload, which rounds to one decimal.
                    If (LWAlim(0) <> 0 AndAlso miLinea!LWAstr > Me.tx100(CInt(LWAlim(0))) And miLinea!LWAstr <= LWAlim(2)) _
                    Or (APlim(0) <> 0 AndAlso miLinea!AP > Me.tx100(APlim(0)) And miLinea!AP <= APlim(2)) Then
                        miLinea!COLOR = 14
                    End If
                ElseIf LWAlim(0) <> 0 Then
                    If (APlim(0) <> 0 AndAlso miLinea!AP > Me.tx100(APlim(0)) And miLinea!AP <= APlim(2)) _
                    Or (VSlim(0) <> 0 AndAlso miLinea!VS > Me.tx100(Me.VSlim(0)) And miLinea!VS <= VSlim(2)) _
                    Or (VZUlim(0) <> 0 AndAlso miLinea!VZU > Me.tx100(VZUlim(0)) And miLinea!VZU <= VZUlim(2)) Then
                        miLinea!COLOR = 14
                    End If
                ElseIf APlim(0) <> 0 Then
                    If (LWAlim(0) <> 0 AndAlso miLinea!LWAstr > Me.tx100(CInt(LWAlim(0))) And miLinea!LWAstr <= LWAlim(2)) _
        Or (VSlim(0) <> 0 AndAlso miLinea!VS > Me.tx100(VSlim(0)) And miLinea!VS <= VSlim(2)) _
        Or (VZUlim(0) <> 0 AndAlso miLinea!VZU > Me.tx100(VZUlim(0)) And miLinea!VZU <= VZUlim(2)) Then
                        miLinea!COLOR = 14
                    End If
                End If

                ' Any of the four measures outside its minimum and maximum makes the row 11,
                ' whatever was set before; the AP of 350 in the example above ends here.
                If miLinea!LWAstr < LWAlim(1) Or miLinea!LWAstr > LWAlim(2) Then miLinea!COLOR = 11
                If miLinea!AP < APlim(1) Or miLinea!AP > APlim(2) Then miLinea!COLOR = 11
                If miLinea!VS < VSlim(1) Or miLinea!VS > VSlim(2) Then miLinea!COLOR = 11
                If miLinea!VZU < VZUlim(1) Or miLinea!VZU > VZUlim(2) Then miLinea!COLOR = 11
            Next
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Configurador"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVZU.Click, btnVS.Click, btnLWA.Click, btnAPT.Click
        ' Late-bound Name lookup; each case sets the unit label and stores the dtDatos column the
        ' grid will show, then runs the usual refresh.
        Select Case sender.name.ToString
            Case "btnVZU"
                lbLGrid.Image = My.Resources.VZU
                lbLGrid.Text = "m³/h"
                ultimo = "VZU"
            Case "btnVS"
                lbLGrid.Image = My.Resources.Vs
                lbLGrid.Text = "m/s"
                ultimo = "VS"
            Case "btnAPT"
                lbLGrid.Image = My.Resources.ΔPts
                lbLGrid.Text = "Pa"
                ultimo = "AP"
            Case "btnLWA"
                lbLGrid.Image = My.Resources.Lwa
                lbLGrid.Text = "dB(A)"
                ultimo = "LWAstr"
        End Select
        Me.colorines()
        Me.transformer(ultimo)
        Me.actGrid(ultimo, AddressOf Me.FormatGridCells)
    End Sub

    ''' <summary>
    ''' Fills the message and the target, tolerance and range boxes, picking the requested target
    ''' with the same priority as REGENERA.
    ''' </summary>
    Public Sub mensaje()

        Me.lblMensaje.Text = miTipo & Space(10)
        ' The requested target goes into lblMensaje, for example " VZU = 500 m³/h", and not into
        ' its own ta box; the other ta boxes show their targets only when they are above 0.
        If VZUlim(0) <> 0 Then
            Me.lblMensaje.Text &= " VZU = " & VZUlim(0) & " m³/h"
            taVS.Text = IIf(VSlim(0) > 0, VSlim(0), "")

            taAp.Text = IIf(APlim(0) > 0, APlim(0), "")
            taLwa.Text = IIf(LWAlim(0) > 0, LWAlim(0), "")
            toVs.Text = IIf(VSlim(0) <> tx100(VSlim(0)), tx100(VSlim(0)), "")
            toAp.Text = IIf(APlim(0) <> tx100(APlim(0)), tx100(APlim(0)), "")
            toLWA.Text = IIf(LWAlim(0) <> tx100(LWAlim(0)), tx100(LWAlim(0)), "")
        ElseIf VSlim(0) <> 0 Then
            Me.lblMensaje.Text &= " Vs = " & VSlim(0) & " m/s"
            taVzu.Text = IIf(VZUlim(0) > 0, VZUlim(0), "")

            taAp.Text = IIf(APlim(0) > 0, APlim(0), "")
            taLwa.Text = IIf(LWAlim(0) > 0, LWAlim(0), "")
            toVZU.Text = IIf(VZUlim(0) > tx100(VZUlim(0)), tx100(VZUlim(0)), "")
            toAp.Text = IIf(APlim(0) <> tx100(APlim(0)), tx100(APlim(0)), "")
            toLWA.Text = IIf(LWAlim(0) <> tx100(LWAlim(0)), tx100(LWAlim(0)), "")
        ElseIf LWAlim(0) <> 0 Then
            Me.lblMensaje.Text &= " Lwa = " & LWAlim(0) & " dB(A)"
            taVzu.Text = IIf(VZUlim(0) > 0, VZUlim(0), "")
            taVS.Text = IIf(VSlim(0) > 0, VSlim(0), "")

            taAp.Text = IIf(APlim(0) > 0, APlim(0), "")
            toVZU.Text = IIf(VZUlim(0) > tx100(VZUlim(0)), tx100(VZUlim(0)), "")
            toVs.Text = IIf(VSlim(0) <> tx100(VSlim(0)), tx100(VSlim(0)), "")
            toAp.Text = IIf(APlim(0) <> tx100(APlim(0)), tx100(APlim(0)), "")
        ElseIf APlim(0) <> 0 Then
            Me.lblMensaje.Text &= " Apt = " & APlim(0) & " Pa"
            taVzu.Text = IIf(VZUlim(0) > 0, VZUlim(0), "")
            taVS.Text = IIf(VSlim(0) > 0, VSlim(0), "")

            taLwa.Text = IIf(LWAlim(0) > 0, LWAlim(0), "")
            toVZU.Text = IIf(VZUlim(0) > tx100(VZUlim(0)), tx100(VZUlim(0)), "")
            toVs.Text = IIf(VSlim(0) <> tx100(VSlim(0)), tx100(VSlim(0)), "")
            toLWA.Text = IIf(LWAlim(0) <> tx100(LWAlim(0)), tx100(LWAlim(0)), "")
        End If

        ' Ranges are always filled, for all four measures: VZUlim = {500, 200, 900} shows
        ' "200-900".
        txVzu.Text = VZUlim(1).ToString.Trim & "-" & VZUlim(2).ToString.Trim
        txVs.Text = VSlim(1).ToString.Trim & "-" & VSlim(2).ToString.Trim
        txAP.Text = APlim(1).ToString.Trim & "-" & APlim(2).ToString.Trim
        txLwa.Text = LWAlim(1).ToString.Trim & "-" & LWAlim(2).ToString.Trim
    End Sub
    ''' <summary>
    ''' Integer overload: scales n1 by the tolerance percent and rounds to an integer.
    ''' </summary>
    Public Function tx100(ByVal n1 As Integer) As Integer
        'calcula las curvas segun tolerancia
        Try
            If Me.txtTolera.Text = "" Then Me.txtTolera.Text = 0
            ' The box text is rewritten as a whole number; if that changes it, TextChanged fires
            ' and REGENERA runs again.
            Me.txtTolera.Text = IIf(IsNumeric(Me.txtTolera.Text), CInt(Me.txtTolera.Text), 0)
            ' With n1 = 200 and tolerance 5, 200 * 1.05 gives 210; after an exception the function
            ' returns 0.
            Return CInt(n1 * (1 + CInt(Me.txtTolera.Text) / 100))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Compuertas"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try
    End Function
    ''' <summary>
    ''' Double overload: same scaling, rounded to one decimal, so a VS of 4.2 with tolerance 10
    ''' gives 4.62, shown as 4.6.
    ''' </summary>
    Public Function tx100(ByVal n1 As Double) As Double
        'calcula las curvas segun tolerancia
        Try
            If Me.txtTolera.Text = "" Then Me.txtTolera.Text = 0
            Me.txtTolera.Text = IIf(IsNumeric(Me.txtTolera.Text), CInt(Me.txtTolera.Text), 0)
            Return Math.Round(n1 * (1 + CInt(Me.txtTolera.Text) / 100), 1)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Compuertas"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try
    End Function
    ''' <summary>
    ''' Pivots dtDatos into a new dtTraDatos named after the measure in valor; every cell holds that
    ''' measure for one row and column pair as text, or a "&lt;min" or "&gt;max" marker.
    ''' </summary>
    Protected Sub transformer(ByVal valor As String)
        Try
            Dim a As Integer
            Dim miLineaO As DataRow
            Dim misLineas() As DataRow
            Dim miLinea As DataRow
            ' Sorting the view by both axes makes the columns below appear in ascending ejeColumna
            ' order.
            dtDatos.DefaultView.Sort = ejeFila & "," & ejeColumna & " asc"

            Me.dtTraDatos = New DataTable()
            Me.dtTraDatos.TableName = valor
            'creamos las columnas
            dtTraDatos.Columns.Add(ejeFila, GetType(Integer))

            ' One string column per distinct ejeColumna value, trimmed; string columns let
            ' miraLimites store the "<" and ">" markers.
            For a = 0 To Me.dtDatos.DefaultView.Count - 1
                If Not dtTraDatos.Columns.Contains(dtDatos.DefaultView.Item(a)(ejeColumna)) Then dtTraDatos.Columns.Add(dtDatos.DefaultView.Item(a)(ejeColumna).ToString.Trim, GetType(String))
            Next
            dtTraDatos.AcceptChanges()
            ' For each source row, the pivot row for its ejeFila value is found or created, then
            ' the cell is written. Rows (300,400), (300,500) and (400,400) give columns "400" and
            ' "500", and row 400 keeps DBNull under "500".
            For Each miLineaO In dtDatos.Rows
                misLineas = Me.dtTraDatos.Select(ejeFila & " = " & miLineaO(ejeFila))
                If misLineas.Length > 0 Then
                    Me.miraLimites(misLineas(0), valor, miLineaO)
                Else
                    miLinea = dtTraDatos.NewRow
                    miLinea(ejeFila) = miLineaO(ejeFila).ToString.Trim
                    Me.miraLimites(miLinea, valor, miLineaO)
                    dtTraDatos.Rows.Add(miLinea)
                End If
            Next
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Configurador"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the measure named by valor from source row x into the cell of miLinea for x's
    ''' ejeColumna value, then applies the limits for that measure.
    ''' </summary>
    Sub miraLimites(ByRef miLinea As DataRow, ByVal valor As String, ByVal x As DataRow)
        Try
            '1 - ponemos el valor de la fila de preformancia
            miLinea(x.Item(ejeColumna).ToString.Trim) = x.Item(valor).ToString.Trim
            '2 - miramos que sea mayor que el minimo  y menor que máximo. 
            '2.1 - si es menor lo substituimos por "<MINIMO"
            Select Case valor
                ' The cases match the values btn_Click stores in ultimo; any other valor leaves
                ' the raw value unchecked.
                Case "VZU"
                    If CInt(miLinea(x.Item(ejeColumna).ToString.Trim)) < CInt(Me.VZUlim(1).ToString.Trim) Then
                        miLinea(x.Item(ejeColumna).ToString.Trim) = "<" & Me.VZUlim(1).ToString.Trim
                    ElseIf CInt(miLinea(x.Item(ejeColumna).ToString.Trim)) > CInt(Me.VZUlim(2).ToString.Trim) Then
                        miLinea(x.Item(ejeColumna).ToString.Trim) = ">" & Me.VZUlim(2).ToString.Trim
                    End If
                Case "VS"
                    If CDbl(miLinea(x.Item(ejeColumna).ToString.Trim)) < CDbl(Me.VSlim(1).ToString.Trim) Then
                        miLinea(x.Item(ejeColumna).ToString.Trim) = "<" & Me.VSlim(1).ToString.Trim
                    ElseIf CDbl(miLinea(x.Item(ejeColumna).ToString.Trim)) > CDbl(Me.VSlim(2).ToString.Trim) Then
                        miLinea(x.Item(ejeColumna).ToString.Trim) = ">" & Me.VSlim(2).ToString.Trim
                    End If
                Case "AP"
                    If CInt(miLinea(x.Item(ejeColumna).ToString.Trim)) < CInt(Me.APlim(1).ToString.Trim) Then
                        miLinea(x.Item(ejeColumna).ToString.Trim) = "<" & Me.APlim(1).ToString.Trim
                    ElseIf CInt(miLinea(x.Item(ejeColumna).ToString.Trim)) > CInt(Me.APlim(2).ToString.Trim) Then
                        miLinea(x.Item(ejeColumna).ToString.Trim) = ">" & Me.APlim(2).ToString.Trim
                    End If
                Case "LWAstr"
                    ' An LWAstr of 28 with a minimum of 30 becomes "<30"; one above the maximum
                    ' becomes ">" followed by the maximum.
                    If CInt(miLinea(x.Item(ejeColumna).ToString.Trim)) < CInt(Me.LWAlim(1).ToString.Trim) Then
                        miLinea(x.Item(ejeColumna).ToString.Trim) = "<" & Me.LWAlim(1).ToString.Trim
                    ElseIf CInt(miLinea(x.Item(ejeColumna).ToString.Trim)) > CInt(Me.LWAlim(2).ToString.Trim) Then
                        miLinea(x.Item(ejeColumna).ToString.Trim) = ">" & Me.LWAlim(2).ToString.Trim
                    End If
            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Configurador"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Mono's DataGrid paints itself without raising Paint, so dg_Paint drew no row header values
    ''' there. This grid raises its own Paint once it has painted, on either runtime.
    ''' </summary>
    Friend Class DataGridPintado
        Inherits DataGrid
        ''' <summary>
        ''' Shadows hides the inherited Paint, so handlers attached through a DataGridPintado
        ''' reference get this event and not the base one.
        ''' </summary>
        Public Shadows Event Paint As PaintEventHandler
        Protected Overrides Sub OnPaint(pe As PaintEventArgs)
            MyBase.OnPaint(pe)
            ' Raised after the base has painted, so handlers draw on top of the finished grid.
            RaiseEvent Paint(Me, pe)
        End Sub
    End Class

End Class
