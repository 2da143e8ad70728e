' Holds the DSCL selection form's setup and the helpers its calculation panel relies on. The
' constructors build the model, its box-function table and data access, and store whatever a
' project passes in. limitesForm pushes the model's ranges onto the input boxes, while FILTRO and
' FiltroSi narrow the models grid by adding clauses to one shared RowFilter. lanzame refills the
' form from a saved row and recalculates, but only when called from the project form. Box locking
' runs through allTxt, which chargeTxtList must fill first, and through the cuadros table: a
' numeric edit in a handled box unlocks all boxes, and lockCajas then disables each zero box whose
' inputs are known.
Option Compare Text

Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun
Imports belvovia
Imports ZenlaTo
Imports belvovia.controles

''' <summary>
''' The DSCL form's constructors, and its limits, store, filter, reopening, box locking and code,
''' as the DSCXL form has them.
''' </summary>
Partial Public Class frmDSCL
    Inherits belvovia.controles.frmBaseA

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Set by the parameterised constructor from its Proyecto argument, which is 0 when omitted;
    ''' miAlmacen compares it with enumLlamaCalc.NoP to choose between a shared MDI stock window and
    ''' a modal one.
    ''' </summary>
    Dim Proyecto As Int32

    ''' <summary>
    ''' Chains to the parameterless constructor first, so every helper object and the controls exist
    ''' before the caller's row, calling form and project values are stored; lanzame later checks
    ''' the calling form's Name.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        Me.llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub

    Public Sub New()
        MyBase.New()
        _idioma = superFrm.idioma
        cosas = New catalogo.cosas.clsCosas
        almacenDSC = New clsDIFalmacen(_idioma)
        miNwCode = ""
        dtModels = New DataTable
        modProyecto = New clsProyecto(superFrm.disco)
        modLineas = New clsLineas(superFrm.disco)
        Pos1 = "" : Pos2 = "" : Observa = ""
        ' Only grid columns named here can be turned into a filter clause by FiltroSi.
        misFiltros = New String() {"TIPO", "RANURAS"}
        allTxt = New List(Of mCaja)
        kTabControles = New String() {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
        rm = New Resources.ResourceManager("belvovia.catalogo.resDSCL", My.Application.GetType().Assembly)
        iModel = New ZenlaTo.Difusores.clsDSCL
        ' The box-function table is requested under the key "DSCXL". These fields are set before
        ' InitializeComponent, so handlers raised while the controls are set up can find them in
        ' place.
        cuadros = iModel.cuadroFn("DSCXL")
        InitializeComponent()
    End Sub

    Private Sub limitesForm()
        Try
            '@Description VZU lim Dep.Name DSCL

            Dim VzuMinimo, VzuMaximo, LGMAX As Integer

            ' The length ceiling is 1500 only when superFrm.withBIM is set and the plenum box is
            ' checked; otherwise it is 99999.
            LGMAX = If(superFrm.withBIM AndAlso chkPlenum.Checked, 1500, 99999)
            ' The VZU range depends on the current length text, so this method must run again
            ' after txtL changes. Index 0 is the minimum and index 1 the maximum, as for every
            ' limit pair below.
            VzuMinimo = iModel.VZULimDSCL(txtL.Text)(0)
            VzuMaximo = iModel.VZULimDSCL(txtL.Text)(1)

            txtL.limiteMinimo = 400
            txtL.limiteMaximo = LGMAX

            txtVZU.limiteMinimo = VzuMinimo
            txtVZU.limiteMaximo = VzuMaximo

            txtLWA.limiteMinimo = iModel.LwaLim(0)
            txtLWA.limiteMaximo = iModel.LwaLim(1)

            txtAPT.limiteMinimo = iModel.AptLim(0)
            txtAPT.limiteMaximo = iModel.AptLim(1)

            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)

            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)

            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)

            txtXKR.limiteMinimo = iModel.XkrLim(0)
            txtXKR.limiteMaximo = iModel.XkrLim(1)

            txtATH.limiteMinimo = iModel.AthLim(0)
            txtATH.limiteMaximo = iModel.AthLim(1)

            txtYH.limiteMinimo = iModel.YhLim(0)
            txtYH.limiteMaximo = iModel.YhLim(1)

            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)

            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Public Sub miAlmacen()
        ' Without a project, an open stock window for DSCL is reused instead of opening a second
        ' one. With a project, the window opens modally in calculation mode.
        If Proyecto = enumLlamaCalc.NoP Then
            ' Searching the MDI parent's children assumes this form is itself an MDI child; the
            ' first stock window showing DSCL is restored and brought forward.
            For Each forma As Form In Me.MdiParent.MdiChildren
                If TypeOf forma Is frmAlmDif Then
                    If CType(forma, frmAlmDif).miProducto = "DSCL" Then
                        With CType(forma, frmAlmDif)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With
                        Exit Sub
                    End If


                End If
            Next
            Dim myDt As DataTable
            ' No DSCL stock window was found, so a new non-modal one is created from the store's
            ' current table under this form's parent.
            myDt = almacenDSC.getAlmacen
            With New frmAlmDif(myDt, "DSCL", tipoForm.Normal)
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With

        Else
            Dim myDt As DataTable
            myDt = almacenDSC.getAlmacen
            With New frmAlmDif(myDt, "DSCL", tipoForm.Proyecto)
                .ShowDialog()
                .Focus()
                .Dispose()
            End With

        End If

    End Sub
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            ' An empty Valor clears both the filter and its message. Otherwise the clause is
            ' appended with AND, so filters only accumulate: "TIPO='A'" followed by "RANURAS=2"
            ' gives "TIPO='A' AND RANURAS=2".
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            ' The count is refreshed on every call, including a clear, as the text SacaError
            ' returns for "5203", then a colon, then the number of rows left in the view.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub FiltroSi()
        Try
            ' Nothing is added when the view is already empty.
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim Filtro, texto As String
            Filtro = ""
            texto = ""

            Dim celdaActual As DataGridViewCell
            celdaActual = dgModels.CurrentCell
            Dim NombreCampo, Titulo As String

            NombreCampo = celdaActual.DataGridView.Columns(celdaActual.ColumnIndex).Name
            Titulo = celdaActual.DataGridView.Columns(celdaActual.ColumnIndex).HeaderText

            ' Prefixing " AND " lets the first clause match as well. With filter "TIPO='A'", the
            ' test string " AND TIPO='A'" contains " AND TIPO=", so a column that is already
            ' filtered is not added twice.
            If Array.Exists(misFiltros, Function(x) x = NombreCampo) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & NombreCampo & "=") Then
                If celdaActual.ValueType.Name = "String" Then
                    ' Single quotes are doubled for filter syntax, so O'B becomes 'O''B'. Numbers
                    ' use invariant culture, so a decimal value is written with a dot.
                    Filtro = String.Format("{0}='{1}'", NombreCampo, Convert.ToString(celdaActual.Value).Replace("'", "''"))
                Else
                    Filtro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", NombreCampo, celdaActual.Value)
                End If
                texto = String.Format("{0}={1} ", Titulo, celdaActual.Value)
            End If
            If Filtro <> "" Then Me.FILTRO(Filtro, texto)
        Catch ex As Exception
            msgError(ex.Message)
        End Try


    End Sub
    Sub lanzame(ByVal l As DataRow)

        Try
            ' The row is applied only when the form was opened from frmProyecto; any other caller
            ' leaves the form as it is.
            If llamado.Name = "frmProyecto" Then
                cmbTipo.SelectedValue = l.Item("TIPO")
                cmbAire.SelectedValue = l.Item("AIRE")
                cmbLamasPos.SelectedValue = l.Item("LAMAS")
                ' Under Option Compare Text the SAK test ignores case, so "si" also checks the
                ' plenum box.
                chkPlenum.Checked = If(l.Item("SAK") = "SI", True, False)
                cmbCompuerta.SelectedValue = l.Item("COMPUERTA")
                txtL.Text = l.Item("L").ToString

                ' Each assignment raises txt_TextChanged, which unlocks and relocks the boxes.
                ' Every Enabled test below therefore sees the lock state left by the values
                ' already filled in.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l.Item("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l.Item("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l.Item("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l.Item("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l.Item("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l.Item("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l.Item("XKR").ToString), "#0.0")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l.Item("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l.Item("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l.Item("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l.Item("TV").ToString), "#0.00")

                ' A row whose table has an xTipo column carries its own CODIGO; otherwise the code
                ' is rebuilt from the combos and the length just set.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l.Item("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If

                Me.BringToFront()
                ' Recalculation runs last, once every input and the code are in place.
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtVZU.TextChanged,
        txtTV.TextChanged,
        txtI.TextChanged,
        txtXKR.TextChanged,
        txtATK.TextChanged,
        txtVMAX.TextChanged,
        txtATH.TextChanged,
        txtYH.TextChanged,
        txtX.TextChanged,
        txtLWA.TextChanged,
        txtAPT.TextChanged
        ' Non-numeric text other than an empty box leaves the lock state as it is. A numeric
        ' edit unlocks every box and then relocks whatever can be derived from the new values.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)

            lockCajas()
        End If

    End Sub
    Sub lockCajas()
        'job Este metodo bloquea la caja que es igual a cero siempre y cuando TODAS
        'job las cajas que colaboran, o de las que depende, son diferentes de cero 
        'job (Solo para cuadros con funciones)

        Try

            ' Each entry names a box (CUADRO) and the comma-separated boxes it is computed from
            ' (FUNCION); the controls are found by prefixing the names with "txt".
            For Each f As objCuadroFn In cuadros
                Dim fn As New List(Of String)(f.FUNCION.Split(","))
                With CType(FormCtrlByName("txt" & f.CUADRO), belvovia.controles.mCaja)
                    If .valorNumerico = 0 And .Enabled Then
                        Dim activarCajas As Boolean = True

                        For Each elemento As String In fn
                            With CType(FormCtrlByName("txt" & elemento), belvovia.controles.mCaja)
                                ' A disabled input counts as known, just like a non-zero one, so
                                ' boxes locked earlier let their dependants lock too.
                                activarCajas = activarCajas And (.valorNumerico <> 0 Or Not .Enabled)
                            End With
                        Next
                        If activarCajas Then
                            .Enabled = False
                            ' After one box is locked, the scan restarts from the top, because
                            ' that box may now complete another entry's inputs. Each recursive
                            ' call follows the disabling of one more enabled box, so the recursion
                            ' ends. For example, if an entry lists "LWA,APT" with LWA at 30, APT
                            ' at 5 and its own box at 0, that box is disabled.
                            Me.lockCajas()
                        End If
                    End If
                End With
            Next
        Catch ex As Exception
            ' Errors are shown in a message box instead of being passed to the caller.
            MsgBox(ex.Message)
        End Try
    End Sub
    Sub chargeTxtList()
        ' Only direct children of pnCalculo are seen. The list is appended to and never cleared,
        ' so calling this again adds the same boxes again; unlockAll and isLockAny act only on
        ' boxes already in allTxt.
        For Each ctr As Control In pnCalculo.Controls
            If TypeOf (ctr) Is belvovia.controles.mCaja AndAlso ctr.Name.StartsWith("txt") Then
                allTxt.Add(CType(ctr, belvovia.controles.mCaja))
            End If

        Next
    End Sub
    Sub unlockAll(ByVal cajas As List(Of belvovia.controles.mCaja))
        For Each c As belvovia.controles.mCaja In cajas
            c.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Returns True at the first disabled box; an empty list gives False.
    ''' </summary>
    Function isLockAny(ByVal cajas As List(Of belvovia.controles.mCaja)) As Boolean

        For Each c As belvovia.controles.mCaja In cajas
            If Not c.Enabled Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' The sixth part is "L9010" only when air is "Z" and "0000" otherwise. PadLeft never
    ''' truncates, so a length of 123456 stays six digits.
    ''' </summary>
    Function codigoOn() As String
        Try
            ' Thirteen parts joined by "-", in the order of the calculator's CreaCodigo; L = 1200
            ' gives the length part "01200".
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}",
                                  "DSCL",
                                  "1",
                                  cmbAire.SelectedValue,
                                  "V",
                                  "9010",
                                  IIf(cmbAire.SelectedValue.Equals("Z"), "L9010", "0000"),
                                  cmbLamasPos.SelectedValue,
                                  "0",
                                  txtL.Text.PadLeft(5, "0"),
                                  "SM",
                                  "15",
                                  "0",
                                  "0")

        Catch ex As Exception
            ' A failure, such as cmbAire having no selected value, returns Nothing instead of a
            ' code, and lanzame stores that result in miNwCode unchanged.
            Return Nothing
        End Try

    End Function
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try

            ' Opens frmDSCLcode modally for the row and disposes it when the Using block ends. A
            ' False estado after closing is turned into an exception, so the method returns False.
            Using f = New frmDSCLcode(l)
                With f
                    .ShowDialog()
                    If Not .estado Then Throw New System.Exception()
                End With
            End Using


        Catch ex As Exception
            Return False
        End Try
        Return True


    End Function

End Class
