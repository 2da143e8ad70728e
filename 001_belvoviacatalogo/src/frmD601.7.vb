Option Compare Text

Imports belvovia.controles
Imports SelroLix.D601

''' <summary>
''' The members that frmD601's code calls and its pieces did not hold; frmD601 was made from
''' frmDisa's code, so these follow frmDisa (help page, limits, dew point, room picture, filter)
''' and frmD601code (the product code).
''' </summary>
Partial Public Class frmD601
    Inherits frmBaseA

    Private Sub Navegar(ByVal file As String)
        Try
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub lanzame(ByVal lin As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                ' The saved row's code (CODIGO) holds the code fields in D601CodigoDTO's order, as
                ' CodigoOnOld writes them; each combo is named after its field and takes the value
                ' where it offers it (the code gives the outlet as an index, the combo a diameter).
                Dim campos = GetType(D601CodigoDTO).GetProperties().Where(Function(p) p.PropertyType Is GetType(String)).ToList
                Dim valores() As String = lin("CODIGO").ToString.Split("-"c)
                For i As Integer = 0 To Math.Min(campos.Count, valores.Length) - 1
                    Dim valor As String = valores(i)
                    Dim cmb = TryCast(Me.Controls.Find("cmb" & campos(i).Name, True).FirstOrDefault, controles.FlatComboBox)
                    If cmb IsNot Nothing AndAlso cmb.Items.OfType(Of controles.comun.cmbItems).Any(Function(o) o.ID = valor) Then cmb.SelectedValue = valor
                Next
                ' The use, then the cooling (_K) and heating (_H) inputs it covers: primary air,
                ' room and water inlet temperatures and the water flow, as frmDisa loads them.
                cmbUso.SelectedValue = lin("USO").ToString
                txtHR_F.Text = lin("HR").ToString
                If cmbUso.SelectedValue <> "C" Then
                    txtTPR_F.Text = lin("TP_K").ToString : txtTEA_F.Text = lin("TR_K").ToString
                    txtTEW_F.Text = lin("TW1_K").ToString : txtCW_F.Text = lin("VW_K").ToString
                End If
                If cmbUso.SelectedValue <> "R" Then
                    txtTPR_C.Text = lin("TP_H").ToString : txtTEA_C.Text = lin("TR_H").ToString
                    txtTEW_C.Text = lin("TW1_H").ToString : txtCW_C.Text = lin("VW_H").ToString
                End If
                If lin.Table.Columns.Contains("ALTITUD") Then txtAltitud.Text = lin("ALTITUD").ToString
                If lin.Table.Columns.Contains("PS") Then txtPs.Text = lin("PS").ToString
                BringToFront()
                calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub limitesForm()
        Try
            txtAltitud.limiteMinimo = 0 : txtAltitud.limiteMaximo = 3000
            txtHR_F.limiteMinimo = 10 : txtHR_F.limiteMaximo = 90
            txtTEA_F.limiteMinimo = 18 : txtTEA_F.limiteMaximo = 35
            txtTEA_C.limiteMinimo = 10 : txtTEA_C.limiteMaximo = 30
            txtTEW_F.limiteMinimo = 5 : txtTEW_F.limiteMaximo = 20
            txtTEW_C.limiteMinimo = 30 : txtTEW_C.limiteMaximo = 90
            txtTPR_F.limiteMinimo = 10 : txtTPR_F.limiteMaximo = 40
            txtTPR_C.limiteMinimo = -10 : txtTPR_C.limiteMaximo = 40
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub fichaRevisada()
        limitesForm()
        For Each c As mCaja In {txtAltitud, txtHR_F, txtTEA_F, txtTEA_C, txtTEW_F, txtTEW_C}
            If c.Enabled AndAlso Not c.LimitesMira(0, 0, False) Then
                c.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) & " " & c.Name.Substring(3) & vbCrLf & vbCrLf & c.limiteText)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Dew point of the room air in summer, and the condensation warning when the chilled water
    ''' is below it (as frmDisa.rellenaPR_F).
    ''' </summary>
    Public Sub rellenaPR_F()
        Try
            txtPR_f.Text = Math.Round((New SelroLix.calculo.clsGeneral).DewPoint(CDbl(txtTEA_F.Text), CDbl(txtHR_F.Text)), 2)
            If (New SelroLix.calculo.clsGeneral).CondensatedRisk(CDbl(txtTEA_F.Text), CDbl(txtHR_F.Text), CDbl(txtTEW_F.Text)) Then
                Throw New Exception(SacaError("60033", superFrm.textosTB))
            End If
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The room picture: blank when there is no stream data (nozzle "V").
    ''' </summary>
    Private Sub pintaGx(ByVal PBx As PictureBox, ByVal lin As DataRow)
        If Not IsNothing(PBx.Image) Then PBx.Image.Dispose()
        PBx.Image = New Bitmap(560, 280)
        If lin Is Nothing Then Return
        Using grafi As Graphics = Graphics.FromImage(PBx.Image)
            grafi.DrawString("x: " & lin("X").ToString.PadLeft(4) & "m   y: " & lin("Y").ToString.PadLeft(4) & "m", New Font("Tahoma", 10, FontStyle.Regular), Brushes.Black, 100, 70)
        End Using
    End Sub

    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                Me.msjFiltro.Text = ""
                Me.dtModels.DefaultView.RowFilter = ""
            Else
                If Me.dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                Me.dtModels.DefaultView.RowFilter &= Valor
                Me.msjFiltro.Text &= Texto
            End If
            Me.msjTotal.Text = String.Format("{0}:{1}", MyBase.SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            Me.msgError(ex.Message) : Exit Sub
        End Try
    End Sub

    Private Sub FiltroSi()
        Try
            If Me.dtModels.DefaultView.Count < 1 OrElse dgD601.CurrentCell Is Nothing Then Exit Sub
            Dim miTipo As String = "", miTipoText As String = ""
            With Me.dgD601.CurrentCell
                Dim miCampo As String = .DataGridView.Columns(.ColumnIndex).Name
                If Array.Exists(misFiltros, Function(o) o.Equals(miCampo)) AndAlso (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & miCampo & "=") = False Then
                    If .ValueType.Name = "String" Then
                        miTipo = String.Format("{0}='{1}'", miCampo, Convert.ToString(.Value).Replace("'", "''"))
                    Else
                        miTipo = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", miCampo, .Value)
                    End If
                    miTipoText = String.Format("{0}={1} ", .DataGridView.Columns(.ColumnIndex).HeaderText, .Value)
                End If
            End With
            If miTipo <> "" Then FILTRO(miTipo, miTipoText)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The code fields as the form's combos hold them; each combo is named after its field.
    ''' </summary>
    Private Function CodigoOn() As D601CodigoDTO
        Dim cod As New D601CodigoDTO
        For Each p In GetType(D601CodigoDTO).GetProperties()
            Dim cmb = TryCast(Me.Controls.Find("cmb" & p.Name, True).FirstOrDefault, controles.FlatComboBox)
            If cmb IsNot Nothing AndAlso p.CanWrite AndAlso p.PropertyType Is GetType(String) Then p.SetValue(cod, If(cmb.SelectedValue, "").ToString, Nothing)
        Next
        Return cod
    End Function

    ''' <summary>
    ''' The code in its old form: the 23 code fields joined with "-", empty where the form has no
    ''' combo for them (DISA601Service.revisaCodigoDTO reads the fields by position).
    ''' </summary>
    Private Function CodigoOnOld() As String
        Dim cod = CodigoOn()
        Return String.Join("-", GetType(D601CodigoDTO).GetProperties().Where(Function(p) p.PropertyType Is GetType(String)).Select(Function(p) If(CStr(p.GetValue(cod, Nothing)), "")))
    End Function

    ''' <summary>
    ''' Shows the code dialog for the row; False when the user does not accept it.
    ''' </summary>
    Public Function codeRefresh(ByRef l As D601DTO) As Boolean
        Try
            Using frm As New frmD601code(l)
                frm.ShowDialog()
                If Not frm.estado Then Throw New Exception
            End Using
            Return True
        Catch ex As Exception : Return False : End Try
    End Function

End Class
