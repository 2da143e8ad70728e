' Supplies lists of base (B) and height (H) values, each filtered by a limit on the other
' dimension. The constructor loads two sources once: a DataSet, whose second table is queried with
' DataTable.Select filter strings, and a typed model list, queried with composed predicate
' expressions. dameBases and dameAlturas read the DataSet. The two Modelo methods delegate to
' private Calcula helpers over the model list and then prepend "0". Every public result is "0"
' followed by distinct values as strings.
Imports System.Linq
Imports BELVOVIA.Luft.Infrastructure.Linq
Imports System.Linq.Expressions
Namespace Reguladores
Public Class clsVAQSdim
    Implements IVAQSdim
    Protected SLdata As datos.clsDatosVAQS = New datos.clsDatosVAQS
    Protected SLdataModelos As datos.clsDatos = New datos.clsDatos
    Private reguladores As DataSet = New DataSet
    Private modelos As List(Of ModelosVAQSDTO) = New List(Of ModelosVAQSDTO)
    ''' <summary>
    ''' Both sources are filled only here, so every query works on the data loaded when the instance
    ''' was created.
    ''' </summary>
    Public Sub New()
        reguladores = SLdata.sacaModelos
        modelos = SLdataModelos.sacaModelos(Of ModelosVAQSDTO, List(Of ModelosVAQSDTO))
    End Sub

    Public Function dameBases(altura As Integer, compara As String) As ArrayList Implements IVAQSdim.dameBases
        Dim y As ArrayList = New ArrayList
        y.Add("0")
        ' Turns ">" into ">=", "<" into "<=" and an empty operator into "=", so limits are
        ' inclusive; an operator already holding "=" is kept as given.
        If Not compara.Contains("=") Then compara += "="
        ' With altura 250 and ">", the filter is "H >=250"; altura 0 gives an empty filter, which
        ' selects every row.
        Dim filtro As String = IIf(altura <> 0, "H " & compara & altura, "")
        For Each dr As DataRow In reguladores.Tables(1).Select(filtro, "B")
            ' Repeats are detected by string comparison, so the first occurrence keeps its place
            ' in the Select sort order.
            If Not y.Contains(dr("B").ToString) Then y.Add(dr("B").ToString)
        Next dr
        Return y
    End Function
    Public Function dameAlturas(base As Integer, compara As String) As ArrayList Implements IVAQSdim.dameAlturas
        Dim y As ArrayList = New ArrayList
        y.Add("0")
        If Not compara.Contains("=") Then compara += "="
        Dim filtro As String = IIf(base <> 0, "B " & compara & base, "")
        For Each dr As DataRow In reguladores.Tables(1).Select(filtro, "H")
            If Not y.Contains(dr("H").ToString) Then y.Add(dr("H").ToString)
        Next dr
        Return y
    End Function

    Private Function CalculaBasesModelo(ByVal params As BasesModeloParamsDTO) As ArrayList
        Dim basesModelo As ArrayList = New ArrayList

        Dim myNewFilter As Expression(Of Func(Of ModelosVAQSDTO, Boolean))
        myNewFilter = PredicateBuilder.True(Of ModelosVAQSDTO)()
        ' Models with REGLER of zero or below are excluded whatever the other parameters are.
        myNewFilter = PredicateBuilder.And(myNewFilter, Function(s) s.REGLER > 0)

        ' A height of zero or less adds no height condition; any operator other than ">" or "<"
        ' means equality.
        If params.Altura > 0 Then
            Select Case params.Comparador
                Case ">"
                    myNewFilter = PredicateBuilder.And(myNewFilter, Function(s) s.H >= params.Altura)
                Case "<"
                    myNewFilter = PredicateBuilder.And(myNewFilter, Function(s) s.H <= params.Altura)
                Case Else
                    myNewFilter = PredicateBuilder.And(myNewFilter, Function(s) s.H = params.Altura)
            End Select

        End If

        ' Sorting uses the numeric B before it is converted to text, so 90 comes before 300.
        Return New ArrayList(modelos.AsQueryable.Where(myNewFilter).OrderBy(Function(o) o.B).Select(Function(t) t.B.ToString).Distinct.ToArray)
    End Function
    Public Function dameBasesModelo(params As BasesModeloParamsDTO) As ArrayList Implements IVAQSdim.dameBasesModelo
        Dim arrAlturas As ArrayList = New ArrayList
        arrAlturas = CalculaBasesModelo(params)
        ' "0" is inserted after sorting, so it always stays first.
        arrAlturas.Insert(0, "0")
        Return arrAlturas
    End Function

    Private Function CalculaAlturasModelo(ByVal params As AlturasModeloParamsDTO) As ArrayList
        Dim alturasModelo As ArrayList = New ArrayList

        Dim myNewFilter As Expression(Of Func(Of ModelosVAQSDTO, Boolean))
        myNewFilter = PredicateBuilder.True(Of ModelosVAQSDTO)()
        myNewFilter = PredicateBuilder.And(myNewFilter, Function(s) s.REGLER > 0)


        ' A base of zero or less returns heights for every model that passes the REGLER condition.
        If params.Base > 0 Then
            Select Case params.Comparador
                Case ">"
                    ' Limits on width are inclusive, so 300 with ">" keeps B 300.
                    myNewFilter = PredicateBuilder.And(myNewFilter, Function(s) s.B >= params.Base)
                Case "<"
                    myNewFilter = PredicateBuilder.And(myNewFilter, Function(s) s.B <= params.Base)
                Case Else
                    myNewFilter = PredicateBuilder.And(myNewFilter, Function(s) s.B = params.Base)
            End Select

        End If

        ' Heights are ordered numerically and then converted to strings, mirroring the base list.
        Return New ArrayList(modelos.AsQueryable.Where(myNewFilter).OrderBy(Function(o) o.H).Select(Function(t) t.H.ToString).Distinct.ToArray)
    End Function
    Public Function dameAlturasModelo(params As AlturasModeloParamsDTO) As ArrayList Implements IVAQSdim.dameAlturasModelo
        Dim arrAlturas As ArrayList = New ArrayList
        arrAlturas = CalculaAlturasModelo(params)
        arrAlturas.Insert(0, "0")
        Return arrAlturas
    End Function

End Class
End Namespace
