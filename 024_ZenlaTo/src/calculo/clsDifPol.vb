' Returns the coefficients f00 to f06 for a tipo, poli and value y from a coefficient table loaded
' in the constructor. sacaCoeP returns the stored row when there is a single exact match.
' Otherwise PoliMin and PoliMax find the two bracketing rows, or cogeUno supplies the two
' outermost rows when y lies beyond either end. InterCoe then builds a new row from that pair
' through calGen.interpolar.
Imports ZenlaTo.gen
Imports System.Data

Imports System.Math
Imports System.Xml.XPath
Imports System.Xml

Namespace calculo
    Public Class clsDifPol
        Protected miXml As New clsXml
        Protected calGen As New clsGeneral
        Private CoeP As New DataTable

#Region "Constructores"

        ''' <summary>
        ''' Every lookup filters CoeP, so it is loaded here; a failed load makes construction throw.
        ''' </summary>
        Public Sub New()
            CoeP = sacaPoli()
        End Sub
#End Region

#Region "Propiedades"

#End Region

#Region "Funciones y Métodos Públicos"

        Public Function sacaCoeP(ByVal y As Double, ByVal poli As Integer, ByVal tipo As String) As DataRow
            ' The decimal comma is replaced with a point because DataTable filter expressions read
            ' a point as the decimal separator.
            Dim filtro As String = "tipo = '" & tipo & "' AND poli =" & poli & " AND valor=" & y.ToString.Replace(",", ".")
            Dim lineas() As DataRow = CoeP.Select(filtro)
            Dim INmenor As DataRow, SUmayor As DataRow
            Dim l As DataRow

            'El valor existe porque es un valor exacto
            If lineas.Length = 1 Then
                ' Only one exact match is used as stored; duplicate rows for the same valor go to
                ' interpolation instead.
                l = lineas(0)
            Else
                ' Necesito interpolar puesto que no existe el valor 
                'La solución es inetrpolar
                INmenor = PoliMin(y, poli, tipo)
                ' With valores 10, 20 and 30: y = 5 has no lower row and uses 10 and 20; y = 25
                ' uses 20 and 30 from PoliMin and PoliMax; y = 35 has no upper row and uses 20 and
                ' 30.
                If INmenor Is Nothing Then
                    INmenor = cogeUno(poli, tipo, -1)  'Cojo el primero (Uno negativo porque uno positivo es el máximo)
                    SUmayor = cogeUno(poli, tipo, -2) 'Cojo el segundo
                Else
                    SUmayor = PoliMax(y, poli, tipo) 'Busco el primero superior a y en mis datos 
                    If SUmayor Is Nothing Then
                        INmenor = cogeUno(poli, tipo, 2) 'Cojo el penultimo
                        SUmayor = cogeUno(poli, tipo, 1) 'Cojo el ultimo
                    End If
                End If

                l = InterCoe(y, INmenor, SUmayor)
            End If

            sacaCoeP = l
        End Function

        Public Function PoliMin(ByVal y As Double, ByVal poli As Integer, ByVal tipo As String) As DataRow
            ' Rows sort ascending by valor, so the last one is the largest valor below y; Nothing
            ' if none is below.
            Dim filtro As String = "tipo = '" & tipo & "' AND poli =" & poli & " AND valor<" & y.ToString.Replace(",", ".")
            Dim orden As String = "tipo,poli,valor"
            Dim lineas() As DataRow = CoeP.Select(filtro, orden)

            If lineas.Length > 0 Then
                PoliMin = lineas(lineas.Length - 1)
            Else
                PoliMin = Nothing
            End If
        End Function
        Public Function PoliMax(ByVal y As Double, ByVal poli As Integer, ByVal tipo As String) As DataRow
            ' In the same order, the first row is the smallest valor above y.
            Dim filtro As String = "tipo = '" & tipo & "' AND poli =" & poli & " AND valor>" & y.ToString.Replace(",", ".")
            Dim orden As String = "tipo,poli,valor"
            Dim lineas() As DataRow = CoeP.Select(filtro, orden)

            If lineas.Length > 0 Then
                PoliMax = lineas(0)
            Else
                PoliMax = Nothing
            End If
        End Function
        ''' <summary>
        ''' Positive cual counts from the end (1 last, 2 penultimate) and negative cual from the
        ''' start (-1 first, -2 second). Zero, or a count past the row total, indexes outside the
        ''' array and throws, so at least two rows are needed per tipo and poli.
        ''' </summary>
        Public Function cogeUno(ByVal poli As Integer, ByVal tipo As String, ByVal cual As Integer) As DataRow
            Dim filtro As String = "tipo = '" & tipo & "' AND poli =" & poli
            Dim orden As String = "tipo,poli,valor"
            Dim lineas() As DataRow = CoeP.Select(filtro, orden)

            If Sign(cual) = 1 Then
                cogeUno = lineas(lineas.Length - cual)
            Else
                cogeUno = lineas(Abs(cual) - 1)
            End If

        End Function

        ''' <summary>
        ''' Each f column is interpolated between the two rows, using valor as the abscissa. The
        ''' returned row belongs to a new one-row table and names its abscissa y, with no valor,
        ''' tipo or poli column.
        ''' </summary>
        Public Function InterCoe(ByVal y As Double, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow
            Dim dtcoe As New DataTable
            With dtcoe
                .Columns.Add("y", GetType(Double))
                .Columns.Add("f00", GetType(Double))
                .Columns.Add("f01", GetType(Double))
                .Columns.Add("f02", GetType(Double))
                .Columns.Add("f03", GetType(Double))
                .Columns.Add("f04", GetType(Double))
                .Columns.Add("f05", GetType(Double))
                .Columns.Add("f06", GetType(Double))
                .acceptchanges
            End With

            Dim NewRow As DataRow = dtcoe.NewRow
            NewRow("y") = y
            NewRow("f00") = calGen.interpolar(y, CDbl(linIN("valor")), CDbl(linSU("valor")), CDbl(linIN("f00")), CDbl(linSU("f00")), 7)
            NewRow("f01") = calGen.interpolar(y, CDbl(linIN("valor")), CDbl(linSU("valor")), CDbl(linIN("f01")), CDbl(linSU("f01")), 7)
            NewRow("f02") = calGen.interpolar(y, CDbl(linIN("valor")), CDbl(linSU("valor")), CDbl(linIN("f02")), CDbl(linSU("f02")), 7)
            NewRow("f03") = calGen.interpolar(y, CDbl(linIN("valor")), CDbl(linSU("valor")), CDbl(linIN("f03")), CDbl(linSU("f03")), 7)
            NewRow("f04") = calGen.interpolar(y, CDbl(linIN("valor")), CDbl(linSU("valor")), CDbl(linIN("f04")), CDbl(linSU("f04")), 7)
            NewRow("f05") = calGen.interpolar(y, CDbl(linIN("valor")), CDbl(linSU("valor")), CDbl(linIN("f05")), CDbl(linSU("f05")), 7)
            NewRow("f06") = calGen.interpolar(y, CDbl(linIN("valor")), CDbl(linSU("valor")), CDbl(linIN("f06")), CDbl(linSU("f06")), 7)
            dtcoe.Rows.Add(NewRow)

            InterCoe = NewRow
        End Function

        Public Function sacaPoli() As DataTable
            Try
                ' Index 1 is the second table of the DataSet; a copy of it is returned.
                Return miXml.leeXML("ZenlaTo.DifusoresCoePoli.xml", "ZenlaTo.DifusoresCoePoli.xsd").Tables.Item(1).Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function

#End Region
    End Class

End Namespace
