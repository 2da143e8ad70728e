Imports BELVOVIA.Calculators.Extensions

Namespace Difusores
''' <summary>
''' clase FK
''' </summary>
Public Class clsFK
    Inherits clsBaseDif
    Protected dtPatron As DataTable
    Protected Coef As New DataSet
    Public Sub New()
        SLdata = New datos.clsSacaDatosDifusores("FK")
        Difusores = SLdata.sacaDatos("COE")
        ' Both sets come from the same "COE" source; only Tables(1) is read.
        Coef = SLdata.sacaDatos("COE")

		iniLimites()
		'necesarias para saber si la línea es correcta
		miConteo = 0
	End Sub

	Public Overrides Sub misModelos()
		dtModelos.Rows.Clear()
		listDifusores.Clear()
		miConteo = 0
		'genera el dataTable de la serie para vacio
		creaPatron()
		'Crea las líneas correctas de la serie
		llenaTIPOs()
	End Sub

#Region "Modelos"
	Private Sub creaPatron()
		'mezcla front end con clase
		'los vzu
		dtPatron = New DataTable
		dtPatron.TableName = "PATRON"
		dtPatron.Columns.Add("TIPO", GetType(String))
		dtPatron.Columns.Add("NW", GetType(Integer))
		dtPatron.Columns.Add("FILTRO", GetType(String))
		dtPatron.AcceptChanges()
		dtPatron.Clear()
		' NW 0 means every size; an empty miFiltros means every filter.
		Dim filtro As String = "TIPO = '" & miTIPO & "'" &
			   If(miNW <> 0, " AND NW = " & miNW, "")
		If miFiltros.Count > 0 Then
			filtro &= " AND ("
			For i As Integer = 0 To miFiltros.Count - 1
				filtro &= "FILTRO ='" & miFiltros(i) & "'" &
					If(i < miFiltros.Count - 1, " OR ", "")
			Next
			filtro &= ")"
		End If
		For Each linia As DataRow In Difusores.Tables(1).Select(filtro)
			' ImportRow keeps only the TIPO, NW and FILTRO columns of the pattern table.
			dtPatron.ImportRow(linia)
		Next
	End Sub

	Public Sub llenaTIPOs()
		'hace una linea por cada configuracion del PATRON crea un dataTable 
		'si selectTipo viene vacio es para todas las lineas si viene no vacio es que es para esa linea 
		'calculo por linia
		For Each lin As DataRow In dtPatron.Rows
			unFK(lin)
		Next
	End Sub

#End Region

#Region "unFK"
	Private Sub unFK(ByVal linea As DataRow)
		' The row is created but only added to dtModelos once it passes lineaValida.
		Dim linACT = nuevalinea(dtModelos)
        linACT("NW") = linea("NW")
        linACT("FILTRO") = linea("FILTRO")
        'buscar coeficiente
        Dim linaK As DataRow = buscaCoe(linACT)
        If linaK Is Nothing Then Exit Sub
		'Guardo la linea
		'saca la primera linea 
		For i As Integer = 1 To 4
            ' Once VZU and APT are both nonzero, further passes change nothing; a value that
            ' rounds to 0 is simply recomputed the same way.
            calculoFK(linACT, linaK)
        Next
        If lineaValida(linACT) Then
			'guarda la linea en el DATAtable
			dtModelos.Rows.Add(linACT)
			miConteo += 1
		End If
	End Sub
	Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
		Dim linact = addLin(dtModelos)
		linact("TIPO") = miTIPO
		linact("NW") = 0
		' An empty air value is stored as "Z".
		linact("AIRE") = If(miAire = "", "Z", miAire)
		linact("FILTRO") = ""
		linact("VZU") = miVzu
		linact("LWA") = miLwa
		linact("APT") = miAPT
		linact("X") = miX
		linact("Y") = miY
		linact("VMAX") = miVMAX
		linact("ATOH") = miATOH
		linact("ATOK") = miATOK
		linact("XKR") = miXKR
		linact("YH") = miYH
		linact("I") = miI
		linact("TV") = miTV
		linact("PRECIO") = 0
		linact("PG") = ""
		Return linact
	End Function
	''' <summary>
	''' hace el calculo de una linea en concreto
	''' </summary>
	''' <param name="la">Linea de datos calculados</param>
	''' <param name="K">modelo practico</param>
	Public Sub calculoFK(ByRef la As DataRow, ByVal K As DataRow)
        ' FKU with H14 filters uses quadratic coefficients; every other case is linear in f100 and
        ' f101.
        If K("TIPO") = "FKU" And (K("FILTRO") = "UXS-H14" Or K("FILTRO") = "UXA-H14") Then
            'calculo vzu (UXs H14)
            'usamos f100,f101 y f102 FORMULA DEL FKU, FKU VG01, ...
            If la("VZU") = 0 And la("APT") <> 0 Then
                ' The result is rounded to 0 decimals; APT is computed only when it was 0, so a
                ' given value is never overwritten.
                la("VZU") = calGen.miRedondeo(K("f100") * la("APT") ^ 2 + K("f101") * la("APT") + K("f102"), 0)
            End If
            'Calculo Apt (Uxs H12/H13 y resto filtros)
            'usamos f200, f201 y f202
            If la("APT") = 0 And la("VZU") <> 0 Then
                la("APT") = calGen.miRedondeo(K("f200") * la("VZU") ^ 2 + K("f201") * la("VZU") + K("f202"), 0)
            End If
            'hasta aqui bien el FKU con los filtros UXS H14
        Else
            'Calculo APT con VZU
            'calculo VZU con APT
            If la("APT") = 0 And la("VZU") <> 0 Then
				' This is the inverse of the linear formula below, e.g. f100=10, f101=25: APT 20
				' gives VZU 225, and VZU 225 gives APT 20.
				la("APT") = calGen.miRedondeo((la("VZU") - K("f101")) / K("f100"), 0)
			End If
			If la("VZU") = 0 And la("APT") <> 0 Then
				la("VZU") = calGen.miRedondeo(K("f100") * la("APT") + K("f101"), 0)
			End If
		End If
    End Sub

#End Region

#Region "Funciones de uso general puede irse al padre"
    ' MODIFICACION:10.10
    ''' <summary>
    ''' Busca el modelo practico asiciado a la linea. para ello selecciona el filtro, tipo y Nw en el DTpractico y comprubea con cual coincide 
    ''' </summary>
    ''' <param name="linACT"></param>
    ''' <returns>la linea de coeficiente asociada a la linea de modelo practico</returns>
    ''' <remarks></remarks>
    Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
        ' FKU-W coefficients are looked up without NW, as in lineaValida.
        Dim filtroD As String = "TIPO ='" & linACT("TIPO") & " ' " & If(linACT("TIPO") <> "FKU-W", " AND NW = " & linACT("NW"), "") &
            " AND FILTRO ='" & linACT("FILTRO") & "'"

        Dim linaK() = Coef.Tables(1).Select(filtroD)
        ' No match or more than one match both return Nothing.
        If linaK.Length = 1 Then
            Return linaK(0)
        Else
            Return Nothing
        End If
    End Function

    Public Sub iniLimites()
        'offset=25 => coef 101 = 164.1    VZU + offset
        Dim VZULIMdp() As Integer = {0, 4050} 'calculado en excel
        Dim APTLIMdp() As Integer = {0, 390} 'calculado en excel 
        Dim LWALIMdp(1) As Integer ' nunca será calculado 

        Dim XLIMdp(1) As Double ' nunca será calculado 
        VZULim = VZULIMdp
        AptLim = APTLIMdp
        LwaLim = LWALIMdp
        XLim = XLIMdp
        ' These limits share one array, so changing one element changes all of them.
        YLim = XLIMdp
        VmaxLim = XLIMdp
        AthLim = XLIMdp
        AtkLim = XLIMdp
        XkrLim = XLIMdp
        YhLim = XLIMdp
        ILim = XLIMdp
        TvLim = XLIMdp
    End Sub
    Public Function lineaValida(ByVal linACT As DataRow) As Boolean
        Try
            If revisaLineaNumeros(linACT) = False Then Return False

            'sin esto el FK FKU-SLU 2 VPC sale fuera de rango en el caso apt de 5, por tener un vzu mínimo de 174
            If linACT("APT") > 0 And linACT("APT") < 5 Then linACT("APT") = 5

            ' limites por filtro y tipo 
            Dim miFiltro As New ArrayList
            miFiltro.Add(linACT("FILTRO"))
            Dim limitesLinia() As Integer = buscaLim(linACT("TIPO"), miFiltro, If(linACT("TIPO") = "FKU-W", 0, linACT("NW")))

            ' VZULim and AptLim are shared fields changed in place and never reset here, so a row
            ' with no matching limits keeps the upper bounds set by the previous row.
            If limitesLinia Is Nothing = False Then
                'aplico los limites al VZULim y APTLim
                VZULim(1) = limitesLinia(0)
                AptLim(1) = limitesLinia(1)
            End If
            ' A zero value skips the lower bound but is still checked against the upper bound.
            If (linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0)) Or (linACT("VZU") > VZULim(1)) Then Return False
            If (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0)) Or (linACT("APT") > AptLim(1)) Then Return False

            If linACT("VZU") = -1000000 Then linACT("VZU") = 0
            If linACT("APT") = -1000000 Then linACT("APT") = 0

            Return True
        Catch ex As Exception
            ' Any exception, including a failed conversion, makes the row invalid.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' revisa que los valores de VZU APT y LWA sean numeros
    ''' </summary>
    ''' <param name="linACT"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function revisaLineaNumeros(ByVal linACT As DataRow) As Boolean
        Try
            ' A value that CInt cannot convert throws and is reported as False.
            If CInt(linACT("VZU")).IsNumeric() = False Then Return False
            If CInt(linACT("APT")).IsNumeric() = False Then Return False
            If CInt(linACT("LWA")).IsNumeric() = False Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function buscaLim(ByVal tipo As String, ByVal filtro As ArrayList, Optional ByVal nw As Integer = 0) As Integer()
        Dim filtroD As String = "TIPO ='" & tipo & "' "
        If filtro.Count > 0 Then
            filtroD &= " AND ("
            For i As Integer = 0 To filtro.Count - 1
                filtroD &= "FILTRO ='" & filtro(i) & "'" & If(i < filtro.Count - 1, " OR ", "")
            Next
            filtroD &= ")"
        End If
        If nw <> 0 Then
            filtroD &= " and NW=" & nw
        End If
        Dim coe() As DataRow = Coef.Tables(1).Select(filtroD)
        Dim limi(1) As Integer
        If coe.Length = 0 Then
            Return Nothing
        Else
            For Each lina As DataRow In coe
                ' The upper limits are the largest VzuLim and AptLim among all matching
                ' coefficient rows, with a floor of 0.
                If lina("VzuLim") > limi(0) Then limi(0) = lina("VzuLim")
                If lina("AptLim") > limi(1) Then limi(1) = lina("AptLim")
            Next
            Return limi
        End If
    End Function
#End Region
End Class
End Namespace
