Namespace Filtros
    ''' <summary>
    ''' Filter boxes FKF, FKU and FKW. For each filter of the chosen type and size it works out the
    ''' airflow from the pressure drop, or the pressure drop from the airflow, with the curve of
    ''' that filter in FiltrosDatos, and keeps the rows within the filter's own limits.
    ''' </summary>
    Public Class FK
        Inherits BaseFiltros
        Implements IFK

        Public Sub New()
            MyBase.New()
            SLdata = New PeldaLix.datos.DatosFiltros
            FiltrosDatos = SLdata.sacaDatos()
            iniLimites()
            Contador = 0
        End Sub

        Public Overrides Sub misModelos()
            ' NW 0 means every size (FKW has no size); no FILTROS means every filter of the type.
            Dim filtro As String = "TIPO = '" & TIPO & "'" & If(NW <> 0 And TIPO <> "FKW", " AND NW = " & NW, "")
            If FILTROS IsNot Nothing AndAlso FILTROS.Length > 0 Then
                filtro &= " AND (" & String.Join(" OR ", FILTROS.Select(Function(f) "FILTRO = '" & f & "'")) & ")"
            End If
            dtModelos.Rows.Clear()
            listFiltros.Clear()
            Contador = 0
            For Each linea As DataRow In FiltrosDatos.Tables(1).Select(filtro)
                unFK(linea)
            Next
            Total = dtModelos.Rows.Count
        End Sub

        Private Sub unFK(K As DataRow)
            Dim linACT As DataRow = addLin(dtModelos)
            linACT("TIPO") = TIPO
            linACT("NW") = K("NW")
            linACT("FILTRO") = K("FILTRO")
            linACT("AIRE") = If(String.IsNullOrEmpty(Aire), "Z", Aire)
            linACT("VZU") = VZU
            linACT("APT") = APT
            For i As Integer = 1 To 4
                calculoFK(linACT, K)
            Next
            Dim limites() As Integer = seeklLinites(TIPO, {CStr(K("FILTRO"))}, If(TIPO = "FKW", 0, CInt(K("NW"))))
            If limites IsNot Nothing Then
                VZULim = {0, limites(0)}
                AptLim = {0, limites(1)}
            End If
            If lineaValida(linACT) Then
                linACT("CODIGO") = String.Format("{0}-{1}-{2}", linACT("TIPO"), CInt(linACT("NW")).ToString("000"), linACT("FILTRO"))
                linACT("CODIGO_FILTRO") = linACT("FILTRO")
                linACT("TEXTO") = Descripcion(linACT("CODIGO"))
                linACT("TEXTO_FILTRO") = oTxt(Textos(), "FILTRO", linACT("FILTRO"))
                linACT("APTTOTAL") = linACT("APT") + linACT("APTDIFUSOR")
                dtModelos.Rows.Add(linACT)
                Contador += 1
                RowToObject(linACT)
            End If
        End Sub

        ''' <summary>
        ''' FKU with H14 filters follows a quadratic curve (f100-f102 for the airflow, f200-f202 for
        ''' the pressure drop); every other filter the straight line VZU = f100 * APT + f101.
        ''' </summary>
        Public Sub calculoFK(ByRef la As DataRow, K As DataRow)
            If K("TIPO") = "FKU" And (K("FILTRO") = "UXS-H14" Or K("FILTRO") = "UXA-H14") Then
                If la("VZU") = 0 And la("APT") <> 0 Then
                    la("VZU") = calGen.miRedondeo(K("f100") * la("APT") ^ 2 + K("f101") * la("APT") + K("f102"), 0)
                End If
                If la("APT") = 0 And la("VZU") <> 0 Then
                    la("APT") = calGen.miRedondeo(K("f200") * la("VZU") ^ 2 + K("f201") * la("VZU") + K("f202"), 0)
                End If
            Else
                If la("APT") = 0 And la("VZU") <> 0 Then
                    la("APT") = calGen.miRedondeo((la("VZU") - K("f101")) / K("f100"), 0)
                End If
                If la("VZU") = 0 And la("APT") <> 0 Then
                    la("VZU") = calGen.miRedondeo(K("f100") * la("APT") + K("f101"), 0)
                End If
            End If
        End Sub

        Private Sub iniLimites()
            VZULim = {0, 4050}
            AptLim = {0, 390}
        End Sub

        ''' <summary>
        ''' The largest VzuLim and AptLim of the rows of that type and those filters (and size, when
        ''' nw is not 0), or Nothing when no row matches.
        ''' </summary>
        Public Function seeklLinites(tipo As String, filtro() As String, Optional nw As Integer = 0) As Integer() Implements IFK.seeklLinites
            Dim filtroD As String = "TIPO = '" & tipo & "'"
            If filtro IsNot Nothing AndAlso filtro.Length > 0 Then
                filtroD &= " AND (" & String.Join(" OR ", filtro.Select(Function(f) "FILTRO = '" & f & "'")) & ")"
            End If
            If nw <> 0 Then filtroD &= " AND NW = " & nw
            Dim coe() As DataRow = FiltrosDatos.Tables(1).Select(filtroD)
            If coe.Length = 0 Then Return Nothing
            Dim limi(1) As Integer
            For Each lina As DataRow In coe
                If lina("VzuLim") > limi(0) Then limi(0) = lina("VzuLim")
                If lina("AptLim") > limi(1) Then limi(1) = lina("AptLim")
            Next
            Return limi
        End Function

        Private Function Textos() As List(Of Textos.DTOs.TextoDTO)
            Select Case TIPO
                Case "FKU" : Return TexFKU
                Case "FKW" : Return TexFKW
                Case Else : Return TexFKF
            End Select
        End Function

        Private Function Descripcion(codigo As String) As String
            Select Case TIPO
                Case "FKU" : Return DescripcionFKU(codigo)
                Case "FKW" : Return DescripcionFKW(codigo)
                Case Else : Return DescripcionFKF(codigo)
            End Select
        End Function

        Private Function TextoCodigo(xTextos As List(Of Textos.DTOs.TextoDTO), codigo As String) As String
            Dim parte() As String = codigo.Split(New Char() {"-"c}, 3)
            Return String.Format("{0} | {1} | {2}", oTxt(xTextos, "TIPO", parte(0)), oTxt(xTextos, "NW", "--").Replace("[NW]", CInt(parte(1))), oTxt(xTextos, "FILTRO", parte(2)))
        End Function

        Public Overrides Function DescripcionFKF(codigo As String) As String
            Return TextoCodigo(TexFKF, codigo)
        End Function

        Public Overrides Function DescripcionFKU(codigo As String) As String
            Return TextoCodigo(TexFKU, codigo)
        End Function

        Public Overrides Function DescripcionFKW(codigo As String) As String
            Return TextoCodigo(TexFKW, codigo)
        End Function
    End Class
End Namespace
