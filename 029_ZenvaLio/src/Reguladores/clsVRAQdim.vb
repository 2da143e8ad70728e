' Builds sorted, distinct lists of base (B) and height (H) values, as strings, from model lists
' loaded once in the constructor. One family of methods reads the regular models and filters them
' by the REGLER_H or REGLER_J column. The other reads the exception models and filters them by
' TIPO against the first letter of Ejecucion. Each pair also filters by a comparison against the
' other dimension. Each public dame* method calls its private Calcula* counterpart and puts "0" at
' the front of the result.
Imports System.Linq.Expressions
Imports BELVOVIA.Luft.Infrastructure.Linq

Namespace Reguladores
Public Class clsVRAQdim : Implements IVRAQdim

    Protected SLdata As New ZenvaLio.datos.clsDatosVRAQ
    Protected SLdataModelos As New ZenvaLio.datos.clsDatos

    ''' <summary>
    ''' These collections are filled only in the constructor, so every query works on that in-memory
    ''' snapshot and does not see later changes to the data source.
    ''' </summary>
    Dim reguladores As New DataSet
    Dim modelos As New List(Of ModelosVRAQDTO)
    Dim modelosexcepciones As New List(Of ModelosExcepcionesVRAQDTO)

    Public Sub New()
        reguladores = SLdata.sacaModelos()
        modelos = SLdataModelos.sacaModelos(Of ModelosVRAQDTO, List(Of ModelosVRAQDTO))()
        modelosexcepciones = SLdataModelos.sacaModelos(Of ModelosExcepcionesVRAQDTO, List(Of ModelosExcepcionesVRAQDTO))()
    End Sub

#Region "MODELOS"

    ''' <summary>
    ''' Returns an empty list when Ejecucion is Nothing. If Ejecucion contains "H" anywhere, only
    ''' models with REGLER_H &gt; 0 are kept; otherwise only models with REGLER_J &gt; 0 are kept.
    ''' </summary>
    Private Function CalculaBasesModelo(params As BasesModeloParamsDTO) As ArrayList

        Dim bases As New ArrayList

        If Not IsNothing(params.Ejecucion) Then
            Dim query1 As Expression(Of Func(Of ModelosVRAQDTO, Boolean)) = PredicateBuilder.[True](Of ModelosVRAQDTO)()
            If params.Ejecucion.Contains("H") Then
                query1 = PredicateBuilder.[And](query1, Function(s) s.REGLER_H > 0)
            Else
                query1 = PredicateBuilder.[And](query1, Function(s) s.REGLER_J > 0)
            End If

            ' An Altura of zero or less skips the height filter. With Altura 200 and ">", only
            ' models whose H exceeds 200 are kept; any comparator other than ">" or "<" means
            ' equality.
            If params.Altura > 0 Then
                Select Case params.Comparador
                    Case ">"
                        query1 = PredicateBuilder.[And](query1, Function(s) s.H > params.Altura)
                    Case "<"
                        query1 = PredicateBuilder.[And](query1, Function(s) s.H < params.Altura)
                    Case Else
                        query1 = PredicateBuilder.[And](query1, Function(s) s.H = params.Altura)
                End Select
            End If

            '' ***** consulta:
            Dim basesSet = (From o In modelos.AsQueryable.Where(query1) Order By o.B Select valor = o.B.ToString).Distinct

            ' The values are already strings here, so Except matches on text. A value is dropped
            ' only if it formats exactly as one of the listed strings. An Ejecucion such as "JH"
            ' uses the REGLER_H filter above and still has these values removed.
            If params.Ejecucion.ToString.StartsWith("J") Then
                basesSet = basesSet.Except(New String() {"100", "140", "160", "180"})
            End If

            bases = New ArrayList(basesSet.ToArray)

        End If
        Return bases

    End Function

    ''' <summary>
    ''' Prepends "0" after the calculation, so a Nothing Ejecucion yields just {"0"}.
    ''' </summary>
    Public Function dameBasesModelo(params As BasesModeloParamsDTO) As ArrayList Implements IVRAQdim.dameBasesModelo
        Dim basesSet As New ArrayList
        basesSet = Me.CalculaBasesModelo(params)
        basesSet.Insert(0, "0")
        Return basesSet
    End Function

    ''' <summary>
    ''' Mirrors CalculaBasesModelo with the roles swapped: it filters by base using a strict
    ''' comparison and lists the distinct heights.
    ''' </summary>
    Private Function CalculaAlturasModelo(params As AlturasModeloParamsDTO) As ArrayList

        Dim alturas As New ArrayList

        If Not IsNothing(params.Ejecucion) Then
            Dim query1 As Expression(Of Func(Of ModelosVRAQDTO, Boolean)) = PredicateBuilder.[True](Of ModelosVRAQDTO)()

            If params.Ejecucion.Contains("H") Then
                query1 = PredicateBuilder.[And](query1, Function(s) s.REGLER_H > 0)
            Else
                query1 = PredicateBuilder.[And](query1, Function(s) s.REGLER_J > 0)
            End If

            ' A Base of zero or less skips the base filter. With Base 120 and "<", only models
            ' with B below 120 are kept.
            If params.Base > 0 Then
                Select Case params.Comparador
                    Case ">"
                        query1 = PredicateBuilder.[And](query1, Function(s) s.B > params.Base)
                    Case "<"
                        query1 = PredicateBuilder.[And](query1, Function(s) s.B < params.Base)
                    Case Else
                        query1 = PredicateBuilder.[And](query1, Function(s) s.B = params.Base)
                End Select
            End If

            '' ***** consulta:
            Dim AlturasSet = (From o In modelos.AsQueryable.Where(query1) Order By o.H Select valor = o.H.ToString).Distinct

            If params.Ejecucion.ToString.StartsWith("J") Then
                AlturasSet = AlturasSet.Except(New String() {"100", "140", "160", "180"})
            End If


            alturas = New ArrayList(AlturasSet.ToArray)
        End If

        Return alturas

    End Function

    Public Function dameAlturasModelo(params As AlturasModeloParamsDTO) As ArrayList Implements IVRAQdim.dameAlturasModelo
        Dim AlturasSet As New ArrayList
        AlturasSet = Me.CalculaAlturasModelo(params)
        AlturasSet.Insert(0, "0")
        Return AlturasSet
    End Function

#End Region

#Region "MODELOS_EXCEPCIONES"

    ''' <summary>
    ''' There is no Nothing check here. Ejecucion must be a non-empty string, because its first
    ''' character is taken to match TIPO (for example, "H..." keeps TIPO "H"). That substring is
    ''' evaluated when the query runs at ToArray.
    ''' </summary>
    Private Function CalculaBasesModeloEx(params As BasesModeloParamsDTO) As ArrayList

        Dim bases As New ArrayList

        Dim query1 As Expression(Of Func(Of ModelosExcepcionesVRAQDTO, Boolean)) = PredicateBuilder.[True](Of ModelosExcepcionesVRAQDTO)()

        query1 = PredicateBuilder.[And](query1, Function(s) s.TIPO.Equals(params.Ejecucion.Substring(0, 1)))

        If params.Altura > 0 Then
            Select Case params.Comparador
                Case ">"
                    query1 = PredicateBuilder.[And](query1, Function(s) s.H > params.Altura)
                Case "<"
                    query1 = PredicateBuilder.[And](query1, Function(s) s.H < params.Altura)
                Case Else
                    query1 = PredicateBuilder.[And](query1, Function(s) s.H = params.Altura)
            End Select
        End If

        '' ***** consulta:
        Dim consultaLINQ = (From o In modelosexcepciones.AsQueryable.Where(query1) Order By (o.B) Select valor = o.B.ToString).Distinct

        ' The J-only exclusion matches the one in the regular-model methods.
        If params.Ejecucion.ToString.StartsWith("J") Then
            consultaLINQ = consultaLINQ.Except(New String() {"100", "140", "160", "180"})
        End If

        bases = New ArrayList(consultaLINQ.ToArray)

        Return bases

    End Function

    ''' <summary>
    ''' Same wrapper pattern as dameBasesModelo, putting "0" at index 0 of the exception-model
    ''' bases.
    ''' </summary>
    Public Function dameBasesModeloEx(params As BasesModeloParamsDTO) As ArrayList Implements IVRAQdim.dameBasesModeloEx
        Dim basesSet As New ArrayList
        basesSet = Me.CalculaBasesModeloEx(params)
        basesSet.Insert(0, "0")
        Return basesSet
    End Function

    Private Function CalculaAlturasModeloEx(params As AlturasModeloParamsDTO) As ArrayList

        Dim alturas As New ArrayList

        Dim query1 As Expression(Of Func(Of ModelosExcepcionesVRAQDTO, Boolean)) = PredicateBuilder.[True](Of ModelosExcepcionesVRAQDTO)()

        query1 = PredicateBuilder.[And](query1, Function(s) s.TIPO.Equals(params.Ejecucion.Substring(0, 1)))

        ' Unlike the other three methods, ">" and "<" here include the boundary. With Base 100 and
        ' ">", a row with B = 100 is still kept.
        If params.Base > 0 Then
            Select Case params.Comparador
                Case ">"
                    query1 = PredicateBuilder.[And](query1, Function(s) s.B >= params.Base)
                Case "<"
                    query1 = PredicateBuilder.[And](query1, Function(s) s.B <= params.Base)
                Case Else
                    query1 = PredicateBuilder.[And](query1, Function(s) s.B = params.Base)
            End Select
        End If

        '' ***** consulta:
        Dim consultaLINQ = (From o In modelosexcepciones.AsQueryable.Where(query1) Order By (o.H) Select valor = o.H.ToString).Distinct

        If params.Ejecucion.ToString.StartsWith("J") Then
            consultaLINQ = consultaLINQ.Except(New String() {"100", "140", "160", "180"})
        End If

        alturas = New ArrayList(consultaLINQ.ToArray)

        Return alturas

    End Function

    ''' <summary>
    ''' Puts "0" at the front of the exception-model heights, matching the other public methods.
    ''' </summary>
    Public Function dameAlturasModeloEx(params As AlturasModeloParamsDTO) As ArrayList Implements IVRAQdim.dameAlturasModeloEx
        Dim AlturasSet As New ArrayList
        AlturasSet = Me.CalculaAlturasModeloEx(params)
        AlturasSet.Insert(0, "0")
        Return AlturasSet
    End Function

#End Region

End Class
End Namespace
