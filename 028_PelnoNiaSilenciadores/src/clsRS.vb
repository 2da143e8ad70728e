' Ranks catalogue sizes of one model against a requested flow, band values and level target. The
' constructor loads three catalogue DataSets through clsDatosRS and builds the empty dtPatron and
' dtModelos schemas. The caller then sets the input properties, calls Iniciame to collect
' candidate sizes into dtPatron, and calls llenaModelos, which passes each candidate through
' unSilenciador. There velocities, weight, band values, LWA and DBA are derived with table lookups
' and calGen helpers, and rows that pass the limits are added to dtModelos. Results are read back
' through getModelos, Contador, Total and oPotencia1.
Option Explicit On

Imports Microsoft.VisualBasic.VBMath
Imports PelnoNia.calculo
Imports PelnoNia.datos
Imports System.Math
Imports System.Data

Public Class clsRS

''' <summary>
''' New reads its three DataSets once; later lookups use Tables(1) of each and do not call SLdata
''' again.
''' </summary>
Protected SLdata As New Global.PelnoNia.datos.clsDatosRS
''' <summary>
''' Numeric helper behind VVarea, interpolar, DBA and pb10; every derived velocity, interpolated
''' table value and combined level in this class goes through it.
''' </summary>
Protected calGen As New calculo.clsGeneral


''' <summary>
''' Candidate sizes (MODELO, DIAMETRO, LONGITUD, PARED, K, PG, PRECIO) chosen by llenaPatron;
''' refilled by each Iniciame and walked row by row by llenaModelos.
''' </summary>
Private dtPatron As New DataTable
''' <summary>
''' Result table: rows are created with nuevalinea but added only when unSilenciador accepts them,
''' and are removed only by Iniciame.
''' </summary>
Private dtModelos As New DataTable
Private modelos As New DataSet
''' <summary>
''' Size rows keyed by sd_modelo, sd_Diametro, sd_longitud and sd_pared, holding sd_f63..sd_f8000
''' and the sd_V1..sd_V20 table. creaModelos adds the sd_Apt column and buscaModelo overwrites it on
''' the matched row, so each row keeps the value from its most recent lookup.
''' </summary>
Private silenciadores As New DataSet
''' <summary>
''' Rows keyed by RF_MODELO, RF_DIAMETRO and RF_FR, each holding RF_VC1..RF_VC20; calculoLWA reads
''' the rows with RF_FR 63 to 8000 and buscaModeloLWA the row with RF_FR 0.
''' </summary>
Private ruidoflujo As New DataSet
Private miModelo As String
''' <summary>
''' Mode read by unSilenciador: 0 fills no velocities and bypasses miFiltro and the APT, LWA and DBA
''' handling; 1 to 4 differ in how VS and VZU are obtained.
''' </summary>
Private miCalculo As Integer
''' <summary>
''' Per-band input levels in band order 63 to 8000, indexes 0 to 7, read by potenza; when Nothing,
''' potenza combines the calculoLWA band levels alone.
''' </summary>
Private miInicial() As Integer
Private miOrigen As String
Private miPotencia As Integer
Private miConteo As Integer
Private miTotal As Integer
Private miMensaje As String
Private miCorta As Integer
''' <summary>
''' Comparison selectors for the dimension filters in llenaPatron: 0 means equal, 1 at most, 2 at
''' least; any other value adds no condition for that dimension.
''' </summary>
Private miDiametroX As Integer
Private miLongitudX As Integer
Private miParedX As Integer
''' <summary>
''' Requested DIAMETRO, LONGITUD and PARED; 0 leaves that dimension unfiltered in llenaPatron.
''' </summary>
Private miDiametro As Integer
Private miLongitud As Integer
Private miPared As Integer
''' <summary>
''' Given VZU in mode 1, and in every mode other than 0 also the upper bound on VZU in miFiltro.
''' </summary>
Private miVzu As Integer
Private miS As Integer
''' <summary>
''' Target in mode 3, where InterAPTVS finds the VS that reaches it, and upper bound applied by
''' FiltroFR to each matched size.
''' </summary>
Private miApt As Integer
''' <summary>
''' Target in mode 4, where InterLWAVS finds the VS that reaches it, and upper bound on a row's LWA
''' when the mode is above 0.
''' </summary>
Private miLwa As Integer
''' <summary>
''' Upper bound on VC in miFiltro; the row's VC is always derived in unSilenciador, never taken from
''' this field.
''' </summary>
Private miVc As Double
''' <summary>
''' Given VS in mode 2 and upper bound on VS in miFiltro.
''' </summary>
Private miVs As Double
''' <summary>
''' Band targets as text; empty or unset means no check in FiltroFR, otherwise a matched size must
''' lie within 2 of the number.
''' </summary>
Private miF63 As String
Private miF125 As String
Private miF250 As String
Private miF500 As String
Private miF1000 As String
Private miF2000 As String
Private miF4000 As String
Private miF8000 As String

''' <summary>
''' Lowest DBA seen above Potencia on a row that passed the LWA bound; 0 means none has been seen.
''' Only unSilenciador sets or lowers it, and oPotencia1 exposes it.
''' </summary>
Private otraPotencia1 As Integer = 0

''' <summary>
''' Loading must come before creaModelos, which adds the sd_Apt column to silenciadores.Tables(1);
''' any failure is rethrown, so no object is returned from a failed construction.
''' </summary>
Public Sub New()
    Try
        silenciadores = SLdata.sacaATAP
        ruidoflujo = SLdata.sacaRuidoFlujo
        modelos = SLdata.sacaModelos()
        dtModelos = New DataTable
        dtPatron = New DataTable
        creaPatron()
        creaModelos()
    Catch ex As Exception
        Throw ex
    End Try

End Sub
Public ReadOnly Property oPotencia1 As Integer
    Get
        Return otraPotencia1
    End Get
End Property
Public ReadOnly Property Mensaje() As String
    Get
        Return miMensaje
    End Get
End Property
''' <summary>
''' Accepted rows since the last Iniciame; it equals dtModelos.Rows.Count because each increment is
''' paired with a Rows.Add and Iniciame resets both.
''' </summary>
Public ReadOnly Property Contador As Integer
    Get
        Return miConteo
    End Get
End Property
Public ReadOnly Property Total As Integer
    Get
        Return miTotal
    End Get
End Property

Public WriteOnly Property corta As Integer
    Set(ByVal Value As Integer)
        miCorta = Value
    End Set
End Property

Public WriteOnly Property DiametroX As Integer
    Set(ByVal Value As Integer)
        miDiametroX = Value
    End Set
End Property
Public WriteOnly Property LongitudX As Integer
    Set(ByVal Value As Integer)
        miLongitudX = Value
    End Set
End Property
Public WriteOnly Property ParedX As Integer
    Set(ByVal Value As Integer)
        miParedX = Value
    End Set
End Property
''' <summary>
''' Values outside 0 to 4 match no Case in unSilenciador, so VS and VZU keep their 0 defaults, VC
''' becomes 0 (copied from VS for "RS", computed from VZU 0 otherwise), and miFiltro then rejects
''' the row because VC is below 1.
''' </summary>
Public Property Calculo As Integer
    Get
        Return miCalculo
    End Get
    Set(ByVal Value As Integer)
        miCalculo = Value
    End Set
End Property
''' <summary>
''' Copied into the ORIGEN column of every row unSilenciador builds.
''' </summary>
Public WriteOnly Property Origen As String
    Set(ByVal Value As String)
        miOrigen = Value
    End Set
End Property
''' <summary>
''' Must hold at least eight elements when set, because potenza indexes 0 to 7.
''' </summary>
Public WriteOnly Property Inicial As Integer()
    Set(ByVal Value As Integer())
        miInicial = Value
    End Set
End Property
''' <summary>
''' Upper DBA limit in unSilenciador; 0 disables it, so every row passing the LWA bound is accepted.
''' </summary>
Public WriteOnly Property Potencia As Integer

    Set(ByVal Value As Integer)
        miPotencia = Value
    End Set
End Property
''' <summary>
''' Default indexed property returning a new array of diameter choices as text; any tipo other than
''' "RS" or "RS-RR" gets the short list. Each list starts with "0", the value llenaPatron treats as
''' no diameter condition.
''' </summary>
Public Default ReadOnly Property NW(ByVal tipo As String) As String()
    Get
        Dim aDatos() As String
        If tipo = "RS" Then
            aDatos = New String() {"0", "71", "80", "90", "100", "112", "125", "140", "150", "160", "180", "200", "225", "250", "280", "300", "315", "350", "355", "400", "450", "500", "560", "600", "630", "710"}
        ElseIf tipo = "RS-RR" Then
            aDatos = New String() {"0", "71", "80", "90", "100", "112", "125", "140", "150", "158", "160", "168", "180", "182", "198", "200", "213", "225", "250", "253", "280", "298", "300", "315", "348", "350", "355", "398", "400", "450", "500", "560", "600", "630", "710"}
        Else
            aDatos = New String() {"0", "350", "355", "400", "450", "500", "560", "600", "630", "710"}
        End If

        Return aDatos
    End Get
End Property

''' <summary>
''' Selects catalogue rows by exact match in llenaPatron; "RS" also picks the area and VC formulas
''' in unSilenciador, and peso adds extra terms only for "RSM".
''' </summary>
Public WriteOnly Property Modelo As String
    Set(ByVal Value As String)
        miModelo = Value
    End Set
End Property

Public WriteOnly Property Diametro As Integer
    Set(ByVal Value As Integer)
        miDiametro = Value
    End Set
End Property
Public WriteOnly Property Longitud As Integer
    Set(ByVal Value As Integer)
        miLongitud = Value
    End Set
End Property
Public WriteOnly Property Pared As Integer
    Set(ByVal Value As Integer)
        miPared = Value
    End Set
End Property
Public WriteOnly Property VZU As Integer
    Set(ByVal Value As Integer)
        miVzu = Value
    End Set
End Property
Public WriteOnly Property VS As Double
    Set(ByVal Value As Double)
        miVs = Value
    End Set
End Property
Public WriteOnly Property VC As Double

    Set(ByVal Value As Double)
        miVc = Value
    End Set
End Property

Public WriteOnly Property APT As Integer
    Set(ByVal Value As Integer)
        miApt = Value
    End Set
End Property
Public WriteOnly Property LWA As Integer
    Set(ByVal Value As Integer)
        miLwa = Value
    End Set
End Property
Public WriteOnly Property S As Integer
    Set(ByVal Value As Integer)
        miS = Value
    End Set
End Property
Public WriteOnly Property F63 As String
    Set(ByVal Value As String)
        miF63 = Value
    End Set
End Property
Public WriteOnly Property F125 As String
    Set(ByVal Value As String)
        miF125 = Value
    End Set
End Property
Public WriteOnly Property F250 As String
    Set(ByVal Value As String)
        miF250 = Value
    End Set
End Property
Public WriteOnly Property F500 As String
    Set(ByVal Value As String)
        miF500 = Value
    End Set
End Property
Public WriteOnly Property F1000 As String
    Set(ByVal Value As String)
        miF1000 = Value
    End Set
End Property
Public WriteOnly Property F2000 As String
    Set(ByVal Value As String)
        miF2000 = Value
    End Set
End Property
Public WriteOnly Property F4000 As String
    Set(ByVal Value As String)
        miF4000 = Value
    End Set
End Property

Public WriteOnly Property F8000 As String
    Set(ByVal Value As String)
        miF8000 = Value
    End Set
End Property

#Region "Segunda Version"
''' <summary>
''' Returns the table instance itself, not a copy, so a caller holding it sees Iniciame clear it and
''' llenaModelos add to it.
''' </summary>
Public Function getModelos() As DataTable
    Return dtModelos
End Function

''' <summary>
''' Runs after the input properties are set and before llenaModelos, which reads only dtPatron: it
''' clears results and candidates, rebuilds dtPatron from the current model and dimension filters,
''' resets Contador and sets Total to the candidate count.
''' </summary>
Sub Iniciame()
    'Buscar los silanciadores que cumplen las condiciones del cliente (patrones)
    dtPatron.Rows.Clear()
    dtModelos.Rows.Clear()
    llenaPatron()
    miConteo = 0
    miTotal = dtPatron.Rows.Count
End Sub

''' <summary>
''' Defines the seven-column candidate schema once, from New; llenaPatron fills these exact column
''' names.
''' </summary>
Private Sub creaPatron()
    'Retornar array de los datos  modelo de silenciador
    dtPatron.TableName = "PATRON"
    Dim dtColumnas As DataColumnCollection = dtPatron.Columns
    dtColumnas.Add("MODELO", GetType(String))
    dtColumnas.Add("DIAMETRO", GetType(Integer))
    dtColumnas.Add("LONGITUD", GetType(Integer))
    dtColumnas.Add("PARED", GetType(Integer))
    dtColumnas.Add("K", GetType(Integer))
    dtColumnas.Add("PG", GetType(String))
    dtColumnas.Add("PRECIO", GetType(Double))

    dtPatron.AcceptChanges()
End Sub

''' <summary>
''' Defines the result schema once, from New. nuevalinea presets these columns by name, and DataRow
''' lookups fall back to a case-insensitive match, so "DbaStr" there reaches "DBAstr" here.
''' </summary>
Private Sub creaModelos()
    'Retornar array de los datos  modelo de silenciador
    dtModelos.TableName = "SILENCIADORES"
    Dim dtColumnas As DataColumnCollection = dtModelos.Columns
    dtColumnas.Add("MODELO", GetType(String))
    dtColumnas.Add("DIAMETRO", GetType(Integer))
    dtColumnas.Add("LONGITUD", GetType(Integer))
    dtColumnas.Add("PARED", GetType(Integer))
    dtColumnas.Add("K", GetType(Integer))
    dtColumnas.Add("APT", GetType(Integer))
    dtColumnas.Add("LWA", GetType(Integer))


    dtColumnas.Add("VC", GetType(Double))
    dtColumnas.Add("VS", GetType(Double))
    dtColumnas.Add("F63", GetType(Integer))
    dtColumnas.Add("F125", GetType(Integer))
    dtColumnas.Add("F250", GetType(Integer))
    dtColumnas.Add("F500", GetType(Integer))
    dtColumnas.Add("F1000", GetType(Integer))
    dtColumnas.Add("F2000", GetType(Integer))
    dtColumnas.Add("F4000", GetType(Integer))
    dtColumnas.Add("F8000", GetType(Integer))
    dtColumnas.Add("VZU", GetType(Integer))
    dtColumnas.Add("DBA", GetType(Integer))
    dtColumnas.Add("PESO", GetType(Integer))

    dtColumnas.Add("PRECIO", GetType(Double))
    dtColumnas.Add("PG", GetType(String))
    dtColumnas.Add("ORIGEN", GetType(String))

    dtColumnas.Add("F63RI", GetType(Integer))
    dtColumnas.Add("F125RI", GetType(Integer))
    dtColumnas.Add("F250RI", GetType(Integer))
    dtColumnas.Add("F500RI", GetType(Integer))
    dtColumnas.Add("F1000RI", GetType(Integer))
    dtColumnas.Add("F2000RI", GetType(Integer))
    dtColumnas.Add("F4000RI", GetType(Integer))
    dtColumnas.Add("F8000RI", GetType(Integer))
    dtColumnas.Add("DbaRI", GetType(Integer))
    dtColumnas.Add("PoRI", GetType(Integer))

    dtColumnas.Add("F63str", GetType(String))
    dtColumnas.Add("F125str", GetType(String))
    dtColumnas.Add("F250str", GetType(String))
    dtColumnas.Add("F500str", GetType(String))
    dtColumnas.Add("F1000str", GetType(String))
    dtColumnas.Add("F2000str", GetType(String))
    dtColumnas.Add("F4000str", GetType(String))
    dtColumnas.Add("F8000str", GetType(String))
    dtColumnas.Add("DBAstr", GetType(String))
    dtColumnas.Add("F63RC1", GetType(String))
    dtColumnas.Add("F125RC1", GetType(String))
    dtColumnas.Add("F250RC1", GetType(String))
    dtColumnas.Add("F500RC1", GetType(String))
    dtColumnas.Add("F1000RC1", GetType(String))
    dtColumnas.Add("F2000RC1", GetType(String))
    dtColumnas.Add("F4000RC1", GetType(String))
    dtColumnas.Add("F8000RC1", GetType(String))
    dtColumnas.Add("DBArc1", GetType(String))

    dtColumnas.Add("F63PO", GetType(String))
    dtColumnas.Add("F125PO", GetType(String))
    dtColumnas.Add("F250PO", GetType(String))
    dtColumnas.Add("F500PO", GetType(String))
    dtColumnas.Add("F1000PO", GetType(String))
    dtColumnas.Add("F2000PO", GetType(String))
    dtColumnas.Add("F4000PO", GetType(String))
    dtColumnas.Add("F8000PO", GetType(String))
    dtColumnas.Add("DBApo", GetType(String))

    dtModelos.AcceptChanges()

    ' Extra column on the catalogue size table; buscaModelo stores the interpolated APT there and
    ' unSilenciador copies it into APT.
    silenciadores.Tables(1).Columns.Add("sd_Apt", GetType(Integer))
    silenciadores.Tables(1).AcceptChanges()
End Sub

''' <summary>
''' Builds a DataTable.Select filter from the model and up to three dimension conditions, then
''' copies every matching catalogue row into dtPatron.
''' </summary>
Private Sub llenaPatron()
    'Retornar array de los datos  modelo de silenciador
    Try
        ' Example: Modelo "RS", Diametro 200 with DiametroX 1 and Longitud 0 gives modelo = 'RS'
        ' AND diametro <= 200, with no length or wall condition.
        Dim filtro As String = "modelo = '" & miModelo & "'"

        If miDiametro <> 0 Then
            Select Case miDiametroX
                Case 0
                    filtro = filtro & " AND diametro = " & miDiametro
                Case 1
                    filtro = filtro & " AND diametro <= " & miDiametro
                Case 2
                    filtro = filtro & " AND diametro >= " & miDiametro
            End Select

        End If
        If miLongitud <> 0 Then
            Select Case miLongitudX
                Case 0
                    filtro = filtro & " AND longitud = " & miLongitud
                Case 1
                    filtro = filtro & " AND longitud <= " & miLongitud
                Case 2
                    filtro = filtro & " AND longitud >= " & miLongitud
            End Select
        End If

        If miPared <> 0 Then
            Select Case miParedX
                Case 0
                    filtro = filtro & " AND pared = " & miPared
                Case 1
                    filtro = filtro & " AND pared <= " & miPared
                Case 2
                    filtro = filtro & " AND pared >= " & miPared
            End Select
        End If

        ' With no match dtPatron stays empty, Total becomes 0 and llenaModelos evaluates nothing.
        Dim filas() As DataRow = modelos.Tables(1).Select(filtro)
        For Each fila As DataRow In filas
            Dim dtFila As DataRow = dtPatron.NewRow()
            dtFila("MODELO") = fila("modelo")
            dtFila("DIAMETRO") = fila("diametro")
            dtFila("LONGITUD") = fila("longitud")
            dtFila("PARED") = fila("pared")
            dtFila("K") = fila("K")
            dtFila("PG") = fila("PG")
            ' Empty price text becomes 0, so every candidate has a numeric PRECIO; a non-numeric
            ' price makes CDbl throw and aborts the whole fill.
            dtFila("PRECIO") = Format(CDbl(IIf(fila("precio").ToString = "", 0, fila("precio").ToString)), "#0.00")
            dtPatron.Rows.Add(dtFila)
        Next
    Catch ex As Exception
        Throw ex
    End Try
End Sub

''' <summary>
''' The calculation properties must be set before this call. Total is recounted from 0 and ends
''' equal to the number of candidates examined, while Contador counts the accepted ones.
''' dtModelos is cleared by Iniciame, so accepted rows stay until then.
''' </summary>
Sub llenaModelos()
    'Busca los modelos disponible
    Try
        ' Reset so that repeated calls count from zero.
        miTotal = 0
        For Each fila As DataRow In dtPatron.Rows
            ' An exception from one candidate ends the loop and is rethrown, so later candidates
            ' are not evaluated and Total stops at the count of candidates finished before it.
            unSilenciador(fila)
            miTotal += 1
        Next
    Catch ex As Exception
        Throw ex
    End Try
End Sub
''' <summary>
''' Evaluates one candidate: builds a result row, derives VS and VZU by mode, then VC and PESO,
''' applies miFiltro, matches the catalogue size, derives APT, LWA and DBA, and adds the row to
''' dtModelos only if it passes the mode's limits. A rejected row is never added to any table.
''' </summary>
Private Sub unSilenciador(ByVal lineaP As DataRow)
    'Crear un nuevo datarow silenciador con los datos calculados
    Try
        Dim area As Double

        'Crear un nuevo datarow silenciador con los datos calculados
        Dim lineaM As DataRow = nuevalinea(dtModelos)
        lineaM("MODELO") = lineaP("MODELO")
        lineaM("ORIGEN") = miOrigen
        lineaM("DIAMETRO") = lineaP("DIAMETRO")
        lineaM("LONGITUD") = lineaP("LONGITUD")
        lineaM("PARED") = lineaP("PARED")
        lineaM("PRECIO") = lineaP("PRECIO")
        lineaM("PG") = lineaP("PG")
        lineaM("K") = lineaP("K")

        ' Free cross-section from DIAMETRO minus 2; for other models (DIAMETRO − 2)·K is also
        ' subtracted. Example: DIAMETRO 200 gives π·198²/4 ≈ 30790, and a non-"RS" model with K 50
        ' gets 30790 − 9900 ≈ 20890.
        If miModelo = "RS" Then
            area = (PI * CInt(lineaM("DIAMETRO") - 2) ^ 2) / 4
        Else
            area = (PI * (lineaM("DIAMETRO") - 2) ^ 2) / 4 - ((lineaM("DIAMETRO") - 2) * lineaP("K"))
        End If

        ' Mode 1 takes VZU as given and derives VS from the area; 2 takes VS and derives VZU; 3
        ' and 4 first find the VS that meets the APT or LWA target, then derive VZU from it. The
        ' flag passed to VVarea is 1 when VS is derived and 0 when VZU is derived.
        Select Case miCalculo
            Case 0
                lineaM("VZU") = 0
                lineaM("VS") = 0

            Case 1
                lineaM("VZU") = miVzu
                lineaM("VS") = calGen.VVarea(area, lineaM("VZU"), 1)

            Case 2
                lineaM("VS") = miVs
                lineaM("VZU") = calGen.VVarea(area, lineaM("VS"), 0)

            Case 3
                ' buscaModeloApt yields 0 when no catalogue size matches or the target is not
                ' bracketed; VS 0 then fails miFiltro because VS must be at least 1.
                lineaM("VS") = buscaModeloApt(lineaM)
                lineaM("VZU") = calGen.VVarea(area, lineaM("VS"), 0)

            Case 4
                lineaM("VS") = buscaModeloLWA(lineaM)
                lineaM("VZU") = calGen.VVarea(area, lineaM("VS"), 0)

        End Select

        ' For "RS" VC equals VS; otherwise VC is VZU scaled by 1000/3.6 over the full DIAMETRO
        ' area, rounded to one decimal. Mode 0 leaves VC at 0.
        If miModelo = "RS" Then
            If miCalculo <> 0 Then
                lineaM("VC") = lineaM("VS")
            End If
        Else
            If miCalculo <> 0 Then
                ' Example: VZU 1000 and DIAMETRO 200 give 277777.8 / 31415.9 ≈ 8.84, stored as
                ' 8.8.
                lineaM("VC") = Math.Round(((1000 * lineaM("VZU")) / 3.6) / ((PI * lineaM("DIAMETRO") ^ 2) / 4), 1) ' VC -VS en Metros por Sg.
            End If
        End If

        ' Weight is computed for every candidate, before any filter.
        lineaM("PESO") = peso(lineaM)

        ' Velocity bounds come first, so the catalogue lookup and noise figures are worked out
        ' only for rows within them.
        If miFiltro(lineaM("VC"), lineaM("VS"), lineaM("VZU")) Then

            ' Nothing means no size with these exact dimensions exists or FiltroFR rejected it on
            ' a band or APT; such a candidate is not added to dtModelos, though llenaModelos still
            ' counts it in Total.
            Dim lineaS As DataRow = buscaModelo(lineaM)

            If Not lineaS Is Nothing Then
                lineaM("F63") = lineaS("sd_f63")
                lineaM("F125") = lineaS("sd_f125")
                lineaM("F250") = lineaS("sd_f250")
                lineaM("F500") = lineaS("sd_f500")
                lineaM("F1000") = lineaS("sd_f1000")
                lineaM("F2000") = lineaS("sd_f2000")
                lineaM("F4000") = lineaS("sd_f4000")
                lineaM("F8000") = lineaS("sd_f8000")

                ' In mode 0, APT, LWA and DBA keep their 0 defaults.
                If miCalculo <> 0 Then
                    lineaM("APT") = lineaS("sd_Apt")
                End If
                Dim aLwa As Array
                ' Eight rows of {band, value}, one per band 63 to 8000; a band with no catalogue
                ' row keeps value 0.
                aLwa = calculoLWA(lineaM)


                If IsArray(aLwa) Then
                    If miCalculo <> 0 Then
                        ' LWA combines the eight band values of column 1 through calGen.DBA,
                        ' rounded to a whole number.
                        lineaM("LWA") = Math.Round(calGen.DBA(aLwa(0, 1), aLwa(1, 1), aLwa(2, 1), aLwa(3, 1), aLwa(4, 1), aLwa(5, 1), aLwa(6, 1), aLwa(7, 1)), 0)
                    End If
                    ' DBA comes from potenza, which also brings in the Inicial levels and this
                    ' row's F63..F8000 values, rounded to a whole number.
                    If miCalculo <> 0 Then lineaM("DBA") = Math.Round(potenza(lineaM, aLwa), 0)
                Else
                    lineaM("LWA") = 0
                    lineaM("DBA") = 0
                End If

                'Filtrar por LWA Deseado
                If miCalculo > 0 Then
                    ' With a mode above 0 a row is kept only if LWA is at most the LWA target and
                    ' DBA is at most Potencia, or Potencia is 0; DBA is whole, so "< Potencia + 1"
                    ' means at most Potencia. Example: Potencia 40 accepts DBA 40 and rejects 41.
                    If lineaM("LWA") <= miLwa Then
                        'Filtrar por potencia exigida
                        If lineaM("DBA") < miPotencia + 1 Or miPotencia = 0 Then
                            'Aceptar el silenciador en el dataTable
                            dtModelos.Rows.Add(lineaM)
                            miConteo += 1
                        ElseIf lineaM("DBA") > miPotencia And (lineaM("DBA") < otraPotencia1 OrElse otraPotencia1 = 0) Then
                            otraPotencia1 = lineaM("DBA")
                        End If
                    End If
                Else
                    ' Mode 0 keeps every candidate whose catalogue size matched and passed
                    ' FiltroFR.
                    dtModelos.Rows.Add(lineaM)
                    miConteo += 1
                End If
            End If
        End If
    Catch ex As Exception
        Throw ex
    End Try
End Sub
''' <summary>
''' Returns a detached row of the given table with the columns listed here preset, so unSilenciador
''' can read and compare columns it does not set; the row belongs to no table until Rows.Add. The
''' parameter shadows the field of the same name.
''' </summary>
Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
    'crea un nueva datarow
    Dim fila As DataRow = dtModelos.NewRow()
    fila("MODELO") = ""
    fila("DIAMETRO") = 0
    fila("LONGITUD") = 0
    fila("PARED") = 0
    fila("K") = 0
    fila("APT") = 0
    fila("LWA") = 0
    fila("VC") = 0
    fila("VS") = 0
    fila("F63") = 0
    fila("F125") = 0
    fila("F250") = 0
    fila("F500") = 0
    fila("F1000") = 0
    fila("F2000") = 0
    fila("F4000") = 0
    fila("F8000") = 0
    fila("VZU") = 0
    fila("DBA") = 0
    fila("PRECIO") = 0
    fila("PG") = ""
    fila("ORIGEN") = ""

    ' These text columns receive the number 0, which the column conversion stores as "0".
    fila("F63str") = 0
    fila("F125str") = 0
    fila("F250str") = 0
    fila("F500str") = 0
    fila("F1000str") = 0
    fila("F2000str") = 0
    fila("F4000str") = 0
    fila("F8000str") = 0
    fila("DbaStr") = 0

    fila("F63RI") = 0
    fila("F125RI") = 0
    fila("F250RI") = 0
    fila("F500RI") = 0
    fila("F1000RI") = 0
    fila("F2000RI") = 0
    fila("F4000RI") = 0
    fila("F8000RI") = 0
    fila("DbaRI") = 0
    fila("PoRI") = 0

    fila("F63rc1") = 0
    fila("F125rc1") = 0
    fila("F250rc1") = 0
    fila("F500rc1") = 0
    fila("F1000rc1") = 0
    fila("F2000rc1") = 0
    fila("F4000rc1") = 0
    fila("F8000rc1") = 0
    fila("DbaRc1") = 0

    fila("F63po") = 0
    fila("F125po") = 0
    fila("F250po") = 0
    fila("F500po") = 0
    fila("F1000po") = 0
    fila("F2000po") = 0
    fila("F4000po") = 0
    fila("F8000po") = 0
    fila("DbaPo") = 0

    Return fila
End Function

''' <summary>
''' With a mode other than 0, VC, VS and VZU must lie in the fixed ranges also returned by VcLim,
''' VsLim and VzuLim, and must not exceed the caller's VC, VS and VZU. Mode 0 passes everything.
''' </summary>
Function miFiltro(ByVal Vc As Double, ByVal Vs As Double, ByVal Vzu As Double) As Boolean
    Try
        If miCalculo = 0 Then Return True

        ' Example: VC 8.8 with a VC limit of 10 passes; VC 0.6 fails the lower bound even though
        ' it is below the limit.
        If Vc > miVc Or Vc < 1 Or Vc > 20 Then Return False
        If Vs > miVs Or Vs < 1 Or Vs > 20 Then Return False
        ' In mode 1 the row's VZU is the caller's VZU itself, so the upper-bound test passes and
        ' only the range 30 to 20000 can reject it.
        If Vzu > miVzu Or Vzu < 30 Or Vzu > 20000 Then Return False

        Return True
    Catch ex As Exception
        Throw ex
    End Try
End Function

''' <summary>
''' Finds the catalogue size with exactly this model and dimensions, records its interpolated APT on
''' that shared row and returns it only if FiltroFR accepts it; when several rows match, only the
''' first is used.
''' </summary>
Function buscaModelo(ByVal lineaACT As DataRow) As DataRow
    Try
        Dim Modelo As String = lineaACT("MODELO")
        Dim Diametro As Integer = lineaACT("DIAMETRO")
        Dim Longitud As Integer = lineaACT("LONGITUD")
        Dim Pared As Integer = lineaACT("PARED")

        Dim filtro As String = "sd_modelo ='" & Modelo & "' AND sd_Diametro =" & Diametro & " AND sd_longitud =" & Longitud & " AND sd_pared =" & Pared

        Dim filas() As DataRow = silenciadores.Tables(1).Select(filtro)

        ' sd_Apt is written on the catalogue row before FiltroFR, which reads it, and the same row
        ' is returned to unSilenciador for its APT column.
        If filas.Length > 0 Then
            'Buscar el APT
            filas(0).Item("sd_Apt") = InterAPT(lineaACT, filas(0), Nothing)
            'Filtrar por range de Frecuencia insertada
            Return FiltroFR(filas(0))
        Else
            Return Nothing
        End If
    Catch ex As Exception
        Throw ex
    End Try
End Function

#Region "Interpolacion para Ruido Calculado"
''' <summary>
''' Builds a one-row table of the eight band values and APT interpolated between two catalogue rows
''' by the row's ESPACIO against sd_espacio; linSU must not be Nothing here, since every band line
''' reads it.
''' </summary>
Function InterFrecuencias(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow
    'Hace la interpolacion por zonas de APT

    Try
        Dim dtFrec As New DataTable
        Dim dtcol = dtFrec.Columns

        dtcol.Add("sd_f63", GetType(Integer))
        dtcol.Add("sd_f125", GetType(Integer))
        dtcol.Add("sd_f250", GetType(Integer))
        dtcol.Add("sd_f500", GetType(Integer))
        dtcol.Add("sd_f1000", GetType(Integer))
        dtcol.Add("sd_f2000", GetType(Integer))
        dtcol.Add("sd_f4000", GetType(Integer))
        dtcol.Add("sd_f8000", GetType(Integer))
        dtcol.Add("sd_Apt", GetType(Integer))

        dtFrec.AcceptChanges()
        Dim linea As DataRow = dtFrec.NewRow
        linea("sd_f63") = calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_f63"), linSU("sd_f63"), 0)
        linea("sd_f125") = calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_f125"), linSU("sd_f125"), 0)
        linea("sd_f250") = calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_f250"), linSU("sd_f250"), 0)
        linea("sd_f500") = calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_f500"), linSU("sd_f500"), 0)
        linea("sd_f1000") = calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_f1000"), linSU("sd_f1000"), 0)
        linea("sd_f2000") = calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_f2000"), linSU("sd_f2000"), 0)
        linea("sd_f4000") = calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_f4000"), linSU("sd_f4000"), 0)
        linea("sd_f8000") = calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_f8000"), linSU("sd_f8000"), 0)
        ' APT goes through InterAPT with both rows, so its twenty sd_V values are interpolated by
        ' ESPACIO in the same way before the VS lookup.
        linea("sd_Apt") = Math.Round(InterAPT(linAC, linIN, linSU), 0)

        dtFrec.Rows.Add(linea)

        Return linea
    Catch ex As Exception
        Throw ex
    End Try
End Function

''' <summary>
''' Turns the row's VS into APT by reading a 21-entry table: index 0 holds 0 and indexes 1 to 20
''' hold sd_V1..sd_V20, taken directly when linSU is Nothing or interpolated by ESPACIO between
''' linIN and linSU otherwise.
''' </summary>
Function InterAPT(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As Integer
    'Hace la interpolacion por zonas de APT
    Try
        Dim arApt As New ArrayList
        ' Placeholder at index 0, so that a whole VS of n reads sd_Vn at index n.
        arApt.Add(0)
        With arApt
            If linSU Is Nothing Then
                .Add(CDbl(linIN("sd_V1")))
                .Add(CDbl(linIN("sd_V2")))
                .Add(CDbl(linIN("sd_V3")))
                .Add(CDbl(linIN("sd_V4")))
                .Add(CDbl(linIN("sd_V5")))
                .Add(CDbl(linIN("sd_V6")))
                .Add(CDbl(linIN("sd_V7")))
                .Add(CDbl(linIN("sd_V8")))
                .Add(CDbl(linIN("sd_V9")))
                .Add(CDbl(linIN("sd_V10")))
                .Add(CDbl(linIN("sd_V11")))
                .Add(CDbl(linIN("sd_V12")))
                .Add(CDbl(linIN("sd_V13")))
                .Add(CDbl(linIN("sd_V14")))
                .Add(CDbl(linIN("sd_V15")))
                .Add(CDbl(linIN("sd_V16")))
                .Add(CDbl(linIN("sd_V17")))
                .Add(CDbl(linIN("sd_V18")))
                .Add(CDbl(linIN("sd_V19")))
                .Add(CDbl(linIN("sd_V20")))
            Else
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V1"), linSU("sd_V1"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V2"), linSU("sd_V2"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V3"), linSU("sd_V3"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V4"), linSU("sd_V4"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V5"), linSU("sd_V5"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V6"), linSU("sd_V6"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V7"), linSU("sd_V7"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V8"), linSU("sd_V8"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V9"), linSU("sd_V9"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V10"), linSU("sd_V10"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V11"), linSU("sd_V11"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V12"), linSU("sd_V12"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V13"), linSU("sd_V13"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V14"), linSU("sd_V14"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V15"), linSU("sd_V15"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V16"), linSU("sd_V16"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V17"), linSU("sd_V17"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V18"), linSU("sd_V18"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V19"), linSU("sd_V19"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V20"), linSU("sd_V20"), 0), 0))
            End If
        End With

        ' VS is raised to at least 1 and bracketed by its floor and ceiling. Example: VS 7.4 uses
        ' indexes 7 and 8 and interpolates between sd_V7 and sd_V8; VS 0 in mode 0 becomes 1 and
        ' reads sd_V1; VS 20.5 would need index 21, past the list, and throws.
        Dim mivc As Double = IIf(linAC("VS") < 1, 1, linAC("VS"))
        Dim t1 As Integer = IIf(Math.Floor(linAC("VS")) < 1, 1, Math.Floor(linAC("VS")))
        Dim t2 As Integer = IIf(Math.Ceiling(linAC("VS")) < 1, 1, Math.Ceiling(linAC("VS")))
        Dim apt As Integer
        If t1 <> t2 Then
            apt = Math.Round(calGen.interpolar(mivc, t1, t2, arApt(t1), arApt(t2), 0))
        Else
            ' Whole VS: floor equals ceiling, so the table value is read directly without
            ' interpolation.
            apt = arApt(Math.Round(mivc))
        End If

        Return apt

    Catch ex As Exception
        Throw ex
    End Try
End Function


#End Region

''' <summary>
''' Checks a matched size against the requested band values and the APT limit; returns the row
''' unchanged when every set check passes, otherwise Nothing.
''' </summary>
Function FiltroFR(ByVal linF As DataRow) As DataRow
    Try
        'Frecuencias Filtradas en modelo inicial (silenciadores)
        If miF63 <> "" Then
            ' Tolerance of 2 either side: target "25" accepts sd_f63 from 23 to 27. An unset
            ' target is Nothing, which VB's <> treats as equal to "", so the band is skipped; a
            ' non-numeric target makes the conversion throw.
            If linF("sd_f63") > miF63 + 2 Or linF("sd_f63") < miF63 - 2 Then Return Nothing
        End If

        If miF125 <> "" Then
            If linF("sd_f125") > miF125 + 2 Or linF("sd_f125") < miF125 - 2 Then Return Nothing
        End If

        If miF250 <> "" Then
            If linF("sd_f250") > miF250 + 2 Or linF("sd_f250") < miF250 - 2 Then Return Nothing
        End If

        If miF500 <> "" Then
            If linF("sd_f500") > miF500 + 2 Or linF("sd_f500") < miF500 - 2 Then Return Nothing
        End If

        If miF1000 <> "" Then
            If linF("sd_f1000") > miF1000 + 2 Or linF("sd_f1000") < miF1000 - 2 Then Return Nothing
        End If

        If miF2000 <> "" Then
            If linF("sd_f2000") > miF2000 + 2 Or linF("sd_f2000") < miF2000 - 2 Then Return Nothing
        End If

        If miF4000 <> "" Then
            If linF("sd_f4000") > miF4000 + 2 Or linF("sd_f4000") < miF4000 - 2 Then Return Nothing
        End If

        If miF8000 <> "" Then
            If linF("sd_f8000") > miF8000 + 2 Or linF("sd_f8000") < miF8000 - 2 Then Return Nothing
        End If

        'Filtrar por APT Deseado
        If linF("sd_Apt").ToString > miApt Then
            ' The APT tested here is the value buscaModelo wrote just before this call, not a
            ' stored catalogue figure.
            Return Nothing
        End If

        Return linF

    Catch ex As Exception
        Throw ex
    End Try
End Function

''' <summary>
''' For each of the eight bands, finds the row for this model, DIAMETRO and RF_FR band and reads its
''' level at the row's VS through InterLWA. LONGITUD and PARED play no part in this lookup.
''' </summary>
Function calculoLWA(ByVal lineaACT As DataRow) As Array

    Try
        '. VZU(Float) Caudal real de tabla
        Dim aLWA(,) As Integer = New Integer(,) {{63, 0}, {125, 0}, {250, 0}, {500, 0}, {1000, 0}, {2000, 0}, {4000, 0}, {8000, 0}}

        Dim contador As Integer = 0
        Do
            Dim filtro As String = "RF_MODELO = '" & lineaACT("MODELO") & "' AND RF_DIAMETRO = " & lineaACT("DIAMETRO") & " AND RF_FR =" & aLWA(contador, 0)

            Dim famLinea() As DataRow = ruidoflujo.Tables(1).Select(filtro)
            ' With no matching row the band keeps 0, which still enters the LWA and DBA
            ' combination.
            If famLinea.Length > 0 Then aLWA(contador, 1) = InterLWA(lineaACT, famLinea(0), Nothing)
            contador += 1
        Loop Until contador > 7
        Return aLWA

    Catch ex As Exception
        Throw ex
    End Try
End Function


#Region "Interpolacion para Ruido Calculado"
''' <summary>
''' Same VS lookup as InterAPT, applied to RF_VC1..RF_VC20; returns the level rounded to a whole
''' number.
''' </summary>
Function InterLWA(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As Integer
    ' LWA Calculado a partir-de  Vc Calculado

    Try
        Dim arLWA As New ArrayList
        arLWA.Add(0)
        With arLWA
            If linSU Is Nothing Then
                .Add(CDbl(linIN("RF_VC1")))
                .Add(CDbl(linIN("RF_VC2")))
                .Add(CDbl(linIN("RF_VC3")))
                .Add(CDbl(linIN("RF_VC4")))
                .Add(CDbl(linIN("RF_VC5")))
                .Add(CDbl(linIN("RF_VC6")))
                .Add(CDbl(linIN("RF_VC7")))
                .Add(CDbl(linIN("RF_VC8")))
                .Add(CDbl(linIN("RF_VC9")))
                .Add(CDbl(linIN("RF_VC10")))
                .Add(CDbl(linIN("RF_VC11")))
                .Add(CDbl(linIN("RF_VC12")))
                .Add(CDbl(linIN("RF_VC13")))
                .Add(CDbl(linIN("RF_VC14")))
                .Add(CDbl(linIN("RF_VC15")))
                .Add(CDbl(linIN("RF_VC16")))
                .Add(CDbl(linIN("RF_VC17")))
                .Add(CDbl(linIN("RF_VC18")))
                .Add(CDbl(linIN("RF_VC19")))
                .Add(CDbl(linIN("RF_VC20")))
            Else
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC1"), linSU("RF_VC1"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC2"), linSU("RF_VC2"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC3"), linSU("RF_VC3"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC4"), linSU("RF_VC4"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC5"), linSU("RF_VC5"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC6"), linSU("RF_VC6"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC7"), linSU("RF_VC7"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC8"), linSU("RF_VC8"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC9"), linSU("RF_VC9"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC10"), linSU("RF_VC10"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC11"), linSU("RF_VC11"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC12"), linSU("RF_VC12"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC13"), linSU("RF_VC13"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC14"), linSU("RF_VC14"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC15"), linSU("RF_VC15"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC16"), linSU("RF_VC16"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC17"), linSU("RF_VC17"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC18"), linSU("RF_VC18"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC19"), linSU("RF_VC19"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC20"), linSU("RF_VC20"), 0), 0))
            End If
        End With

        ' Clamping and bracketing match InterAPT: VS 12.0 reads RF_VC12 directly, VS 12.3
        ' interpolates between RF_VC12 and RF_VC13.
        Dim mivc As Double = IIf(linAC("VS") < 1, 1, linAC("VS"))
        Dim t1 As Integer = IIf(Math.Floor(linAC("VS")) < 1, 1, Math.Floor(linAC("VS")))
        Dim t2 As Integer = IIf(Math.Ceiling(linAC("VS")) < 1, 1, Math.Ceiling(linAC("VS")))
        Dim lwa As Double
        If t1 <> t2 Then
            lwa = calGen.interpolar(mivc, t1, t2, arLWA(t1), arLWA(t2), 0) ' interpolacion grafica
        Else
            lwa = arLWA(mivc) ' resultado a partir de tabla sin interpolar
        End If

        Return Math.Round(lwa)

    Catch ex As Exception
        Throw ex
    End Try
End Function


#End Region

''' <summary>
''' Combines eight per-band levels into one figure through calGen.DBA, rounded to one decimal.
''' Without Inicial the bands are the calculoLWA levels; with it, each band passes the Inicial level
''' minus this row's band value, together with the calculoLWA level, to calGen.pb10.
''' </summary>
Public Function potenza(ByVal linMod As DataRow, ByVal aLwa As Array) As Double
    'calcula la potencia sonora creada por el silenciador
    'La potencia se calcula por la suma de las potencias para cada baida dado el lWA
    'Tambien se calcula para las bandas individualmente
    Try
        Dim pb63, pb125, pb250, pb500, pb1000, pb2000, pb4000, pb8000 As Double
        If miInicial Is Nothing Then
            pb63 = aLwa(0, 1)
            pb125 = aLwa(1, 1)
            pb250 = aLwa(2, 1)
            pb500 = aLwa(3, 1)
            pb1000 = aLwa(4, 1)
            pb2000 = aLwa(5, 1)
            pb4000 = aLwa(6, 1)
            pb8000 = aLwa(7, 1)

        Else
            ' Example for the first band: Inicial(0) 90 and F63 12 pass 78 with the calculoLWA
            ' value at index 0.
            pb63 = calGen.pb10(miInicial(0) - linMod.Item("F63"), aLwa(0, 1))
            pb125 = calGen.pb10(miInicial(1) - linMod.Item("F125"), aLwa(1, 1))
            pb250 = calGen.pb10(miInicial(2) - linMod.Item("F250"), aLwa(2, 1))
            pb500 = calGen.pb10(miInicial(3) - linMod.Item("F500"), aLwa(3, 1))
            pb1000 = calGen.pb10(miInicial(4) - linMod.Item("F1000"), aLwa(4, 1))
            pb2000 = calGen.pb10(miInicial(5) - linMod.Item("F2000"), aLwa(5, 1))
            pb4000 = calGen.pb10(miInicial(6) - linMod.Item("F4000"), aLwa(6, 1))
            pb8000 = calGen.pb10(miInicial(7) - linMod.Item("F8000"), aLwa(7, 1))

        End If
        Return CDbl(Math.Round(calGen.DBA(pb63, pb125, pb250, pb500, pb1000, pb2000, pb4000, pb8000), 1))

    Catch ex As Exception
        Throw ex
    End Try
End Function
#End Region



''' <summary>
''' Mode 3 helper: finds the same exact catalogue size as buscaModelo and returns the VS at which
''' its sd_V table reaches the APT target.
''' </summary>
Function buscaModeloApt(ByVal lineaACT As DataRow) As Double
    Try
        Dim Modelo As String = lineaACT("MODELO")
        Dim Diametro As Integer = lineaACT("DIAMETRO")
        Dim Longitud As Integer = lineaACT("LONGITUD")
        Dim Pared As Integer = lineaACT("PARED")

        Dim filtro As String = "sd_modelo ='" & Modelo & "' AND sd_Diametro =" & Diametro & " AND sd_longitud =" & Longitud & " AND sd_pared =" & Pared

        Dim filas() As DataRow = silenciadores.Tables(1).Select(filtro)

        If filas.Length > 0 Then
            'Buscar el APT
            Return InterAPTVS(lineaACT, filas(0), Nothing)
        Else
            ' Return Nothing in a Double function yields 0.
            Return Nothing
        End If
    Catch ex As Exception
        Throw ex
    End Try
End Function

''' <summary>
''' Inverse of InterAPT: scans the 21-entry table, index 0 being 0, for the APT target and returns
''' the index as VS, interpolating between neighbouring indexes when no entry equals it.
''' </summary>
Function InterAPTVS(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As Double
    'Hace la interpolacion por zonas de APT
    Try
        Dim apT As Integer = miApt
        Dim arApt As New ArrayList
        arApt.Add(0)
        With arApt
            If linSU Is Nothing Then
                .Add(CDbl(linIN("sd_V1")))
                .Add(CDbl(linIN("sd_V2")))
                .Add(CDbl(linIN("sd_V3")))
                .Add(CDbl(linIN("sd_V4")))
                .Add(CDbl(linIN("sd_V5")))
                .Add(CDbl(linIN("sd_V6")))
                .Add(CDbl(linIN("sd_V7")))
                .Add(CDbl(linIN("sd_V8")))
                .Add(CDbl(linIN("sd_V9")))
                .Add(CDbl(linIN("sd_V10")))
                .Add(CDbl(linIN("sd_V11")))
                .Add(CDbl(linIN("sd_V12")))
                .Add(CDbl(linIN("sd_V13")))
                .Add(CDbl(linIN("sd_V14")))
                .Add(CDbl(linIN("sd_V15")))
                .Add(CDbl(linIN("sd_V16")))
                .Add(CDbl(linIN("sd_V17")))
                .Add(CDbl(linIN("sd_V18")))
                .Add(CDbl(linIN("sd_V19")))
                .Add(CDbl(linIN("sd_V20")))
            Else
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V1"), linSU("sd_V1"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V2"), linSU("sd_V2"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V3"), linSU("sd_V3"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V4"), linSU("sd_V4"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V5"), linSU("sd_V5"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V6"), linSU("sd_V6"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V7"), linSU("sd_V7"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V8"), linSU("sd_V8"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V9"), linSU("sd_V9"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V10"), linSU("sd_V10"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V11"), linSU("sd_V11"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V12"), linSU("sd_V12"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V13"), linSU("sd_V13"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V14"), linSU("sd_V14"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V15"), linSU("sd_V15"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V16"), linSU("sd_V16"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V17"), linSU("sd_V17"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V18"), linSU("sd_V18"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V19"), linSU("sd_V19"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("sd_espacio"), linSU("sd_espacio"), linIN("sd_V20"), linSU("sd_V20"), 0), 0))
            End If
        End With

        Dim iW, xW, iX, xX As Integer
        ' The scan keeps the last index whose value is below the target and stops at the first
        ' index whose value is above it; an exact match returns that index at once, e.g. sd_V6
        ' equal to the target returns 6.
        For i As Integer = 0 To arApt.Count - 1
            If arApt(i) = apT Then
                Return i
            ElseIf arApt(i) < apT Then
                iX = i
                iW = arApt(i)
            ElseIf arApt(i) > apT Then
                xX = i
                xW = arApt(i)
                Exit For
            End If
        Next

        ' If the target lies below sd_V1, so only index 0 is below it, or above every entry, one
        ' bracket value stays 0 and 0 is returned, which miFiltro then rejects as VS below 1.
        If iW = 0 Or xW = 0 Then Return Nothing
        ' Example: target 300 between sd_V5 280 and sd_V6 320 passes (300, 280, 320, 5, 6);
        ' compared with InterAPT the value and index arguments swap places, so the interpolated
        ' quantity is the index, that is VS.
        Return calGen.interpolar(apT, iW, xW, iX, xX, 0)

    Catch ex As Exception
        Throw ex
    End Try
End Function

''' <summary>
''' Mode 4 helper: uses the RF_FR 0 row for this model and DIAMETRO and returns the VS at which its
''' RF_VC table reaches the LWA target; 0 when no such row exists.
''' </summary>
Function buscaModeloLWA(ByVal lineaACT As DataRow) As Double
    Try
        Dim filtro As String = "RF_MODELO = '" & lineaACT("MODELO") & "' AND RF_DIAMETRO = " & lineaACT("DIAMETRO") & " AND RF_FR =0"
        Dim filas() As DataRow = ruidoflujo.Tables(1).Select(filtro)
        If filas.Length > 0 Then
            'Buscar el APT
            Return InterLWAVS(lineaACT, filas(0), Nothing)
        Else
            Return Nothing
        End If
    Catch ex As Exception
        Throw ex
    End Try
End Function

''' <summary>
''' Same inverse scan as InterAPTVS over RF_VC1..RF_VC20 with the LWA target; here the bracket
''' values are Double, so fractional table values are kept.
''' </summary>
Function InterLWAVS(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As Double
    ' LWA Calculado a partir-de  Vs 
    Try
        Dim lwa As Integer = miLwa
        Dim arLWA As New ArrayList
        arLWA.Add(0)
        With arLWA
            If linSU Is Nothing Then
                .Add(CDbl(linIN("RF_VC1")))
                .Add(CDbl(linIN("RF_VC2")))
                .Add(CDbl(linIN("RF_VC3")))
                .Add(CDbl(linIN("RF_VC4")))
                .Add(CDbl(linIN("RF_VC5")))
                .Add(CDbl(linIN("RF_VC6")))
                .Add(CDbl(linIN("RF_VC7")))
                .Add(CDbl(linIN("RF_VC8")))
                .Add(CDbl(linIN("RF_VC9")))
                .Add(CDbl(linIN("RF_VC10")))
                .Add(CDbl(linIN("RF_VC11")))
                .Add(CDbl(linIN("RF_VC12")))
                .Add(CDbl(linIN("RF_VC13")))
                .Add(CDbl(linIN("RF_VC14")))
                .Add(CDbl(linIN("RF_VC15")))
                .Add(CDbl(linIN("RF_VC16")))
                .Add(CDbl(linIN("RF_VC17")))
                .Add(CDbl(linIN("RF_VC18")))
                .Add(CDbl(linIN("RF_VC19")))
                .Add(CDbl(linIN("RF_VC20")))
            Else
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC1"), linSU("RF_VC1"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC2"), linSU("RF_VC2"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC3"), linSU("RF_VC3"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC4"), linSU("RF_VC4"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC5"), linSU("RF_VC5"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC6"), linSU("RF_VC6"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC7"), linSU("RF_VC7"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC8"), linSU("RF_VC8"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC9"), linSU("RF_VC9"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC10"), linSU("RF_VC10"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC11"), linSU("RF_VC11"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC12"), linSU("RF_VC12"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC13"), linSU("RF_VC13"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC14"), linSU("RF_VC14"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC15"), linSU("RF_VC15"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC16"), linSU("RF_VC16"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC17"), linSU("RF_VC17"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC18"), linSU("RF_VC18"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC19"), linSU("RF_VC19"), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("RF_espacio"), linSU("RF_espacio"), linIN("RF_VC20"), linSU("RF_VC20"), 0), 0))
            End If
        End With

        Dim iW, xW As Double, iX, xX As Integer
        For i As Integer = 0 To arLWA.Count - 1
            If arLWA(i) = lwa Then
                Return i
            ElseIf arLWA(i) < lwa Then
                iX = i
                iW = arLWA(i)
            ElseIf arLWA(i) > lwa Then
                xX = i
                xW = arLWA(i)
                Exit For
            End If
        Next

        ' As in InterAPTVS, a target outside the table gives 0.
        If iW = 0 Or xW = 0 Then Return Nothing
        Return calGen.interpolar(lwa, iW, xW, iX, xX, 0)

    Catch ex As Exception
        Throw ex
    End Try
End Function


#Region "Calculos Realizados"
''' <summary>
''' Sums component weights built from DIAMETRO, LONGITUD, PARED and K, each divided by 10^9, with
''' two extra terms only for "RSM". Example with DIAMETRO 200, LONGITUD 1000, PARED 50 and another
''' model: tig ≈ 3.45, cnt ≈ 7.40, ctp ≈ 0.62, agm ≈ 1.37, total ≈ 12.84, returned as 13.
''' </summary>
Public Function peso(ByVal linModelo As DataRow) As Integer
    'calcula el peso del silenciador 
    Try
        Dim Modelo As String = linModelo("MODELO")
        Dim Diametro As Double = linModelo("DIAMETRO")
        Dim Longitud As Double = linModelo("LONGITUD")
        Dim Pared As Double = linModelo("PARED")
        Dim K As Double = linModelo("K")

        Dim tig As Double = (Longitud * PI * Diametro * 7850 * 0.58) / (10 ^ 9) + (120 * PI * Diametro * 7850) / (10 ^ 9)
        Dim cnt As Double = (Longitud * PI * (Diametro + 2 * Pared) * 7850) / (10 ^ 9)
        Dim ctp As Double = (PI * (4 * (Pared ^ 2) + 4 * Diametro * Pared) * 7850) / (2 * (10 ^ 9))
        Dim agm As Double = (PI * (4 * (Pared ^ 2) + 4 * Diametro * Pared) * Longitud * 35) / (4 * (10 ^ 9))
        Dim dif As Double
        Dim ltf As Double
        ' Only "RSM" adds dif and ltf, both built with K; for other models K does not affect the
        ' weight.
        If Modelo = "RSM" Then
            dif = ((2 * Longitud * Diametro) + (2 * K * Diametro) + (2 * Longitud * K)) * 7850 / (10 ^ 9)
            ltf = (K * Diametro * Longitud * 35) / (10 ^ 9)
        Else
            dif = 0
            ltf = 0
        End If
        ' CInt rounds to the nearest whole number, with halves going to the even value.
        Return CInt(tig + cnt + ctp + agm + dif + ltf)

    Catch ex As Exception
        Throw ex
    End Try
End Function
#End Region


''' <summary>
''' Each limit property returns a new {minimum, maximum} array per call, so changing a returned
''' array does not affect later calls.
''' </summary>
Public ReadOnly Property FreLim() As Integer()
    Get
        Return New Integer() {0, 50}
    End Get
End Property
''' <summary>
''' Same bounds that miFiltro applies to VZU, 30 to 20000.
''' </summary>
Public ReadOnly Property VzuLim() As Integer()
    Get
        Return New Integer() {30, 20000}
    End Get
End Property
''' <summary>
''' Same bounds that miFiltro applies to VS, 1 to 20.
''' </summary>
Public ReadOnly Property VsLim() As Integer()
    Get
        Return New Integer() {1, 20}
    End Get
End Property
Public ReadOnly Property AptLim() As Integer()
    Get
        Return New Integer() {1, 550}
    End Get
End Property
Public ReadOnly Property LwaLim() As Integer()
    Get
        Return New Integer() {15, 66}
    End Get
End Property
''' <summary>
''' Same bounds that miFiltro applies to VC, 1 to 20.
''' </summary>
Public ReadOnly Property VcLim() As Integer()
    Get
        Return New Integer() {1, 20}
    End Get
End Property
''' <summary>
''' Diameter range by tipo: "RS" gives 71 to 710; any other tipo, "RS-RR" included, gives 350 to
''' 710.
''' </summary>
Public ReadOnly Property NWLim(ByVal tipo As String) As Integer()
    Get
        Dim aLimites(1) As Integer
        If tipo = "RS" Then
            aLimites(0) = 71 : aLimites(1) = 710
        Else
            aLimites(0) = 350 : aLimites(1) = 710
        End If
        Return aLimites
    End Get
End Property
End Class
