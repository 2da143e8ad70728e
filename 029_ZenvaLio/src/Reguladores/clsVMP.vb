' Selects regulator variants that meet noise, speed and pressure limits. The caller sets search
' and configuration properties. Iniciame then copies matching catalogue sizes from reguladores
' into dtPatron, and llenaModelos turns each size into a candidate row. For every candidate,
' unaVMPR (model VMPR, sized by D) or unaVMPQ (other models, sized by B and H) finds flow and
' radiated noise rows in ruidoflujo and ruidoradiado, either exactly or by interpolating over AP
' and then over VZU or VK. Candidates that pass the LWA, VK, AP and ApMin checks get a code and a
' text, go into dtModelos, are mirrored as objVMP objects in _listVmpro, and are counted in
' miConteo. Every catalogue is loaded once in the constructor and read from its second table,
' Tables(1).
Namespace Reguladores
Public Class clsVMP : Implements IVMP
    ''' <summary>
    ''' Shared helper for VVarea, fijaSTR, fijaAB, DBA and interpolar. Each interpolation in this
    ''' class passes interpolar the target, the two bracketing abscissas, the two bracketing values
    ''' and a decimals flag, in that order.
    ''' </summary>
    Protected calGen As New ZenvaLio.calculo.clsGeneral
    ''' <summary>
    ''' Source of every catalogue this class reads: models, flow noise, radiated noise, the APSTMIN
    ''' table and the localized texts.
    ''' </summary>
    Protected SLdata As New ZenvaLio.datos.clsDatosVMPRO
    ''' <summary>
    ''' Its kLPst result, taken from a size and a VK, is subtracted from LWAst to give LPst. For
    ''' VMPR the size is D; for other models it is the whole number 2·B·H/(B+H).
    ''' </summary>
    Protected _klp As kLP.Services.IkLPService
    ' Decimals of interpolar: whole numbers for levels and pressures, one decimal for speeds.
    Private Const esEntero As Integer = 0
    Private Const esReal As Integer = 1
    ''' <summary>
    ''' Candidate sizes copied from reguladores.Tables(1) by llenaPatron. Each row drives exactly
    ''' one call to unaVMPR or unaVMPQ per llenaModelos run.
    ''' </summary>
    Private dtPatron As DataTable
    ''' <summary>
    ''' Holds accepted variants only. Rows are built detached by nuevalinea and added only after all
    ''' checks pass, so a rejected candidate never appears here.
    ''' </summary>
    Private dtModelos As DataTable
    ''' <summary>
    ''' APSTMIN catalogue. Its Tables(1) is searched by buscaVKps on MODELO, NW and RS.
    ''' </summary>
    Private pNominal As New DataSet
    ''' <summary>
    ''' Localized text rows with var, opc and texto columns, read by busTexto. Falls back to the EN
    ''' set when the chosen language returns no rows.
    ''' </summary>
    Private _textos As New DataTable
    ''' <summary>
    ''' Model catalogue. llenaPatron filters its Tables(1) by model and by size columns B, H or D.
    ''' </summary>
    Private reguladores As New DataSet
    ''' <summary>
    ''' Flow noise catalogue. Its Tables(1) rows are keyed by model, size (diametro or Base/Altura),
    ''' VZU, VK and AP, and carry eight band columns f63 to f8000 plus LWA.
    ''' </summary>
    Private ruidoflujo As New DataSet
    ''' <summary>
    ''' Radiated noise catalogue with the same layout as ruidoflujo plus a DS column, which every
    ''' radiated lookup filters with miDSdata.
    ''' </summary>
    Private ruidoradiado As New DataSet
    ''' <summary>
    ''' Number of accepted variants since the last Iniciame. It is incremented after each row is
    ''' added to dtModelos and after its object copy is attempted.
    ''' </summary>
    Private miConteo As Integer
    Private miTotal As Integer
    Private miMensaje As String
    ''' <summary>
    ''' The exact value VMPR selects the round path everywhere: D filter, unaVMPR, D in the code and
    ''' text. Any other value selects the B/H path.
    ''' </summary>
    Private miModelo As String
    Private miDS As String
    ''' <summary>
    ''' Holds NO when DS is DS0 and SI for any other DS value. Every radiated-noise filter matches
    ''' the DS column against it.
    ''' </summary>
    Private miDSdata As String
    ''' <summary>
    ''' Only the exact value ZSQ triggers the band attenuation in unaVMPQ; unaVMPR ignores it apart
    ''' from storing it in the row.
    ''' </summary>
    Private miZsq As String
    Private miMotor As String
    Private miConexion As String
    Private miMaterial As String
    ''' <summary>
    ''' Size targets for llenaPatron. A value of 0 leaves that dimension unfiltered, so every
    ''' catalogue size of the model is a candidate.
    ''' </summary>
    Private miBase As Integer
    Private miAltura As Integer
    Private miDiametro As Integer
    ''' <summary>
    ''' Comparison codes for the matching size target: 0 means equal, 1 means less or equal, 2 means
    ''' greater or equal. Any other code adds no filter for that dimension.
    ''' </summary>
    Private miBaseX As Integer
    Private miAlturaX As Integer
    Private miDiametroX As Integer
    ''' <summary>
    ''' A non-zero value selects the VZU-driven branch in unaVMPR and unaVMPQ. With 0 they use miVk
    ''' instead and look VZU up.
    ''' </summary>
    Private miVzu As Integer
    ''' <summary>
    ''' Used only when miVzu is 0. It may carry decimals, which the VK lookups keep when they build
    ''' their filters.
    ''' </summary>
    Private miVk As Double
    ''' <summary>
    ''' Copied into each candidate's AP. Every noise lookup is either restricted to this AP or
    ''' interpolated at it.
    ''' </summary>
    Private miAP As Integer
    ''' <summary>
    ''' Inclusive upper limit for LWAab. It applies only when a radiated row was found for the
    ''' candidate.
    ''' </summary>
    Private miLwaAB As Integer
    ''' <summary>
    ''' Inclusive upper limit for LWAst. A candidate above it is dropped before any radiated data is
    ''' set.
    ''' </summary>
    Private miLwaST As Integer
    ''' <summary>
    ''' Inclusive VK range read as limVk(0) and limVk(1). It must hold at least two elements before
    ''' llenaModelos reaches the range check.
    ''' </summary>
    Private limVk As Integer()
    ''' <summary>
    ''' The objVMP copy of each accepted row, built by RowToObject in the same order the rows enter
    ''' dtModelos.
    ''' </summary>
    Private _listVmpro As List(Of objVMP)
    ''' <summary>
    ''' Language code passed to SLdata.sacaTextos. It defaults to EN, which is also the fallback
    ''' set.
    ''' </summary>
    Private _lengua As String = "EN"
    WriteOnly Property Idioma As String Implements IVMP.Idioma
        Set(value As String)
            _lengua = value
            ' Reloads _textos at once, so only texts built by later sacaTexto calls use the new
            ' language. A code with no rows yields the EN texts.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
        End Set
    End Property
    ''' <summary>
    ''' Set to True when a variant fails only the ApMin test; Iniciame resets it.
    ''' </summary>
    Protected psMin As Boolean = False
    '---------------------------------------------------------------------------------
    ReadOnly Property PresionMinima As Boolean Implements IVMP.PresionMinima
        Get
            Return psMin
        End Get
    End Property
    ReadOnly Property Mensaje As String Implements IVMP.Mensaje
        Get
            Return miMensaje
        End Get
    End Property
    ReadOnly Property Contador As Integer Implements IVMP.Contador
        Get
            Return miConteo
        End Get
    End Property
    ReadOnly Property Total As Integer Implements IVMP.Total
        Get
            Return miTotal
        End Get
    End Property
    '---------------------------------------------------------------------------------
    WriteOnly Property Modelo As String Implements IVMP.Modelo
        Set(value As String)
            miModelo = value
        End Set
    End Property
    WriteOnly Property Motor As String Implements IVMP.Motor
        Set(value As String)
            miMotor = value
        End Set
    End Property
    WriteOnly Property Conexion As String Implements IVMP.Conexion
        Set(value As String)
            miConexion = value
        End Set
    End Property
    WriteOnly Property Material As String Implements IVMP.Material
        Set(value As String)
            miMaterial = value
        End Set
    End Property
    WriteOnly Property DS As String Implements IVMP.DS
        Set(value As String)
            miDS = value
            ' Any value other than DS0 maps to SI, including an empty one. For example, DS0 gives
            ' NO, so radiated lookups then only match rows whose DS column is NO.
            If miDS <> "DS0" Then miDSdata = "SI" Else miDSdata = "NO"
        End Set
    End Property
    WriteOnly Property ZSQ As String Implements IVMP.ZSQ
        Set(value As String)
            miZsq = value
        End Set
    End Property
    'Condiciones de busqueda--------------------------------------------------------
    WriteOnly Property BaseX As Integer Implements IVMP.BaseX
        Set(value As Integer)
            miBaseX = value
        End Set
    End Property
    WriteOnly Property AlturaX As Integer Implements IVMP.AlturaX
        Set(value As Integer)
            miAlturaX = value
        End Set
    End Property
    WriteOnly Property DiametroX As Integer Implements IVMP.DiametroX
        Set(value As Integer)
            miDiametroX = value
        End Set
    End Property
    WriteOnly Property Base As Integer Implements IVMP.Base
        Set(value As Integer)
            miBase = value
        End Set

    End Property
    WriteOnly Property Altura As Integer Implements IVMP.Altura
        Set(value As Integer)
            miAltura = value
        End Set

    End Property
    WriteOnly Property Diametro As Integer Implements IVMP.Diametro
        Set(value As Integer)
            miDiametro = value
        End Set
    End Property
    WriteOnly Property VZU As Integer Implements IVMP.VZU
        Set(value As Integer)
            miVzu = value
        End Set
    End Property
    WriteOnly Property VK As Double Implements IVMP.VK
        Set(value As Double)
            miVk = value
        End Set
    End Property
    WriteOnly Property limitesVk As Integer() Implements IVMP.limitesVk
        Set(value As Integer())
            limVk = value
        End Set
    End Property
    WriteOnly Property AP As Integer Implements IVMP.AP
        Set(value As Integer)
            miAP = value
        End Set
    End Property
    WriteOnly Property LwaAB As Integer Implements IVMP.LwaAB
        Set(value As Integer)
            miLwaAB = value
        End Set
    End Property
    WriteOnly Property LwaST As Integer Implements IVMP.LwaST
        Set(value As Integer)
            miLwaST = value
        End Set
    End Property
    Function getModelos() As DataTable Implements IVMP.getModelos
        ' Returns the live dtModelos table, not a copy. Iniciame clears its rows in place, so a
        ' caller holding the reference sees it emptied.
        Return dtModelos
    End Function
    ReadOnly Property GetVmpro As List(Of objVMP) Implements IVMP.GetVmpro
        Get
            ' The same list instance is kept across runs. Iniciame clears it rather than replacing
            ' it.
            Return _listVmpro
        End Get
    End Property

    '------------------------------------------------------------------------------
    Sub Iniciame() Implements IVMP.Iniciame
        ' Clears the previous run's candidates, results and objects so that a new search does not
        ' mix with the old one.
        dtPatron.Rows.Clear()
        dtModelos.Rows.Clear()
        _listVmpro.Clear()
        ' llenaPatron reads miModelo and the size fields, so Modelo, Base, Altura, Diametro and
        ' their X codes must be set before this call.
        llenaPatron()
        ' Resets the counter and the ApMin flag. llenaModelos must follow to produce new results.
        miConteo = 0
        psMin = False
    End Sub
    '------------------------------------------------------------------------------
    Sub New()
        _klp = New kLP.Services.kLPService
        _listVmpro = New List(Of objVMP)
        dtModelos = New DataTable
        dtPatron = New DataTable
        ' Every catalogue is loaded once here. All later searches filter these in-memory DataSets
        ' without reloading.
        reguladores = SLdata.sacaModelos()
        ruidoflujo = SLdata.sacaRuidoFlujo()
        ruidoradiado = SLdata.sacaRuidoRadiado()
        pNominal = SLdata.sacaAPTmin()
        ' Texts start in EN because _lengua defaults to EN; setting Idioma later replaces them.
        _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
        ' Both schemas must exist before Iniciame, because Iniciame clears their rows and
        ' llenaPatron imports into dtPatron.
        creaPatron()
        creaModelos()
    End Sub
    Private Sub creaPatron()
        ' ImportRow in llenaPatron copies only the values of columns whose names match these four.
        ' Other catalogue columns are not kept.
        dtPatron.TableName = "PATRON"
        With dtPatron.Columns
            .Add("MODELO", GetType(System.String))
            .Add("B", GetType(System.Int32))
            .Add("H", GetType(System.Int32))
            .Add("D", GetType(System.Int32))
        End With
        dtPatron.AcceptChanges()
    End Sub
    Private Sub llenaPatron()
        ' The model value is quoted into a DataTable filter expression, and size filters are
        ' appended as AND clauses.
        Dim condicion As String = "modelo = '" & miModelo & "'"
        Dim filas() As DataRow
        If miModelo = "VMPR" Then
            If miDiametro <> 0 Then
                ' For example, Modelo VMPR with Diametro 250 and DiametroX 2 gives modelo = 'VMPR'
                ' AND D >= 250. With Diametro 0 the filter keeps every VMPR size.
                Select Case miDiametroX
                    Case 0
                        condicion = condicion & " AND D = " & miDiametro
                    Case 1
                        condicion = condicion & " AND D <= " & miDiametro
                    Case 2
                        condicion = condicion & " AND D >= " & miDiametro
                End Select
            End If
        Else
            ' For other models, height and base are filtered independently. For example, Altura
            ' 300 with AlturaX 1 and Base 0 gives only the clause H <= 300 after the model clause.
            If miAltura <> 0 Then
                Select Case miAlturaX
                    Case 0
                        condicion = condicion & " AND H = " & miAltura
                    Case 1
                        condicion = condicion & " AND H <= " & miAltura
                    Case 2
                        condicion = condicion & " AND H >= " & miAltura
                End Select
            End If
            If miBase <> 0 Then
                Select Case miBaseX
                    Case 0
                        condicion = condicion & " AND B =" & miBase
                    Case 1
                        condicion = condicion & " AND B <=" & miBase
                    Case 2
                        condicion = condicion & " AND B >=" & miBase
                End Select
            End If
        End If
        ' Matches are appended to dtPatron. An empty result leaves it empty, and llenaModelos then
        ' adds nothing.
        filas = reguladores.Tables(1).Select(condicion)
        For Each fila As DataRow In filas
            dtPatron.ImportRow(fila)
        Next
    End Sub
    Sub llenaModelos() Implements IVMP.llenaModelos
        ' Each candidate size is evaluated independently with the same miVzu, miVk and miAP.
        ' Results accumulate in dtModelos, _listVmpro and miConteo until the next Iniciame.
        For Each l As DataRow In dtPatron.Rows
            If miModelo = "VMPR" Then Call unaVMPR(l, miVzu, miVk) Else Call unaVMPQ(l, miVzu, miVk)
        Next
    End Sub
    Private Sub unaVMPR(ByVal linea As DataRow, ByVal esteVZU As Integer, ByVal esteVk As Double)
        ' The row comes from nuevalinea pre-filled with zeros and the configuration strings. It
        ' stays detached, so every Exit Sub below discards the candidate without touching
        ' dtModelos.
        Dim lineaACT As DataRow = nuevalinea(dtModelos)
        lineaACT("MODELO") = linea("MODELO")
        lineaACT("AP") = miAP
        lineaACT("D") = linea("D")
        ' The area is D squared times pi over 4, divided by 1,000,000 and rounded to three
        ' decimals. For example, D 200 gives 31415.9 / 1,000,000, rounded to 0.031.
        lineaACT("AREA") = Math.Round(Math.PI * CInt(lineaACT("D")) ^ 2 / 4 / 1000000, 3)
        ' A non-zero VZU fixes the flow and VK is looked up. Otherwise the given VK is fixed and
        ' VZU is looked up.
        If esteVZU <> 0 Then 'conociendo VZU
            lineaACT("VZU") = esteVZU
            ' Vs is derived from the rounded AREA scaled back by 1,000,000, together with the VZU.
            ' With AREA 0.031 that passes 31000, not the unrounded 31415.9.
            lineaACT("Vs") = calGen.VVarea(lineaACT("AREA") * 1000000, esteVZU, 1)
            'Datos ruidos ST
            Dim linflujo As DataRow = buscaRedondoFlujoVZU(lineaACT)
            Dim lirad As DataRow = buscaRedondoRadiadoVZU(lineaACT)
            ' Without a flow row the candidate is dropped silently: it is not counted and psMin is
            ' not set.
            If linflujo IsNot Nothing Then
                lineaACT("F63str") = linflujo("f63")
                lineaACT("F125str") = linflujo("f125")
                lineaACT("F250str") = linflujo("f250")
                lineaACT("F500str") = linflujo("f500")
                lineaACT("F1000str") = linflujo("f1000")
                lineaACT("F2000str") = linflujo("f2000")
                lineaACT("F4000str") = linflujo("f4000")
                lineaACT("F8000str") = linflujo("f8000")
                calGen.fijaSTR(lineaACT, 15)
                ' In this branch VK is not an input. It comes from the flow row and keeps one
                ' decimal when that row was interpolated over VZU.
                lineaACT("VK") = linflujo("VK")
                lineaACT("LWAst") = linflujo("LWA")
                ' kLPst receives the row's D and the VK just set, so VK must be filled before this
                ' line.
                lineaACT("LPst") = lineaACT("LWAst") - _klp.kLPst(lineaACT("D"), lineaACT("VK"))
                'comprobacion limites
                If lineaACT("LWAst") <= miLwaST Then
                    ' Without a radiated row, the AB bands, LWAab and LPab stay 0 and the AB limit
                    ' is not applied at all.
                    If lirad IsNot Nothing Then 'datos ruido AB
                        lineaACT("F63ab") = lirad("f63")
                        lineaACT("F125ab") = lirad("f125")
                        lineaACT("F250ab") = lirad("f250")
                        lineaACT("F500ab") = lirad("f500")
                        lineaACT("F1000ab") = lirad("f1000")
                        lineaACT("F2000ab") = lirad("f2000")
                        lineaACT("F4000ab") = lirad("f4000")
                        lineaACT("F8000ab") = lirad("f8000")
                        calGen.fijaAB(lineaACT, 15)
                        lineaACT("LWAab") = lirad("LWA")
                        ' LPab is LWAab less a fixed 8; for example, 45 gives 37.
                        lineaACT("LPab") = lineaACT("LWAab") - 8
                        ' Exceeding the AB limit ends the candidate here, before the VK and
                        ' pressure checks, so psMin is not set for it.
                        If lineaACT("LWAab") > miLwaAB Then Exit Sub
                    End If
                    'otras comprobaciones
                    If lineaACT("VK") < limVk(0) Or lineaACT("VK") > limVk(1) Then Exit Sub
                    ' A VK of 2 or less is accepted only with an AP of at least 100.
                    If lineaACT("VK") <= 2 And lineaACT("AP") < 100 Then Exit Sub
                    ' LimiteAptVs gives the lowest AP allowed for the candidate's Vs. A result
                    ' above AP rejects the candidate without setting psMin.
                    If LimiteAptVs(lineaACT) > lineaACT("AP") Then Exit Sub
                    ' Only a failure of this last test sets psMin. PresionMinima therefore reports
                    ' that some candidate passed every other check but fell short of APSTMIN.
                    ' ApMin returns 0 when no table data covers the VK, and any non-negative AP
                    ' passes that.
                    If lineaACT("AP") >= ApMin(lineaACT) Then
                        ' VZUmin and VZUmax are filled only for accepted rows, from all flow rows
                        ' of this model and diameter at any AP.
                        buscaVZUlimR(lineaACT)
                        ' CODIGO and TEXTO read columns set above and by nuevalinea. They must
                        ' therefore run after the noise data is set and before the row is added.
                        lineaACT("CODIGO") = creaCodigo(lineaACT)
                        lineaACT("TEXTO") = sacaTexto(lineaACT)
                        dtModelos.Rows.Add(lineaACT)
                        ' The object copy is made after Rows.Add. If the copy throws, the row
                        ' still stays in dtModelos and is still counted.
                        RowToObject(lineaACT)
                        miConteo += 1
                    Else
                        psMin = True
                    End If
                End If
            End If
        Else 'conociendo vk
            ' The requested VK is stored first because every VK lookup reads it back from the row.
            lineaACT("VK") = esteVk

            Dim linflujo As DataRow = buscaRedondoFlujoVK(lineaACT)
            Dim lirad As DataRow = buscaRedondoRadiadoVK(lineaACT)
            If linflujo IsNot Nothing Then
                ' VZU comes from the flow row here, and Vs is derived from it. An InterVK row
                ' supplies VZU as a whole number.
                lineaACT("VZU") = linflujo("VZU")
                lineaACT("Vs") = calGen.VVarea(lineaACT("AREA") * 1000000, lineaACT("VZU"), 1)
                lineaACT("F63str") = linflujo("f63")
                lineaACT("F125str") = linflujo("f125")
                lineaACT("F250str") = linflujo("f250")
                lineaACT("F500str") = linflujo("f500")
                lineaACT("F1000str") = linflujo("f1000")
                lineaACT("F2000str") = linflujo("f2000")
                lineaACT("F4000str") = linflujo("f4000")
                lineaACT("F8000str") = linflujo("f8000")
                calGen.fijaSTR(lineaACT, 15)
                lineaACT("LWAst") = linflujo("LWA")
                lineaACT("LPst") = lineaACT("LWAst") - _klp.kLPst(lineaACT("D"), lineaACT("VK"))
                'comprobacion limites
                If lineaACT("LWAst") <= miLwaST Then
                    If lirad IsNot Nothing Then 'datos ruido AB
                        lineaACT("F63ab") = lirad("f63")
                        lineaACT("F125ab") = lirad("f125")
                        lineaACT("F250ab") = lirad("f250")
                        lineaACT("F500ab") = lirad("f500")
                        lineaACT("F1000ab") = lirad("f1000")
                        lineaACT("F2000ab") = lirad("f2000")
                        lineaACT("F4000ab") = lirad("f4000")
                        lineaACT("F8000ab") = lirad("f8000")
                        calGen.fijaAB(lineaACT, 15)
                        lineaACT("LWAab") = lirad("LWA")
                        lineaACT("LPab") = lineaACT("LWAab") - 8
                        If lineaACT("LWAab") > miLwaAB Then Exit Sub
                    End If
                    'otras comprobaciones
                    If lineaACT("VK") < limVk(0) Or lineaACT("VK") > limVk(1) Then Exit Sub
                    If lineaACT("VK") <= 2 And lineaACT("AP") < 100 Then Exit Sub
                    If LimiteAptVs(lineaACT) > lineaACT("AP") Then Exit Sub
                    ' Same ApMin rule as the VZU branch, except that the VK passed is the
                    ' requested one rather than a looked-up one.
                    If lineaACT("AP") >= ApMin(lineaACT) Then
                        buscaVZUlimR(lineaACT)
                        lineaACT("CODIGO") = creaCodigo(lineaACT)
                        lineaACT("TEXTO") = sacaTexto(lineaACT)
                        dtModelos.Rows.Add(lineaACT)
                        RowToObject(lineaACT)
                        miConteo += 1
                    Else
                        psMin = True
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub unaVMPQ(ByVal linea As DataRow, ByVal esteVZU As Integer, ByVal esteVk As Double)
        ' Same flow as unaVMPR, with B and H in place of D, and two differences: the optional ZSQ
        ' attenuation, and no ApMin step, so this path never sets psMin.
        Dim lineaACT As DataRow = nuevalinea(dtModelos)
        lineaACT("MODELO") = linea("MODELO")
        lineaACT("AP") = miAP
        lineaACT("B") = linea("B")
        lineaACT("H") = linea("H")
        ' For example, B 400 and H 200 give 80000 / 1,000,000 = 0.08.
        lineaACT("AREA") = Math.Round((lineaACT("B") * lineaACT("H")) / 1000000, 3)
        If esteVZU <> 0 Then 'conociendo vzu
            lineaACT("VZU") = esteVZU
            lineaACT("Vs") = calGen.VVarea(lineaACT("AREA") * 1000000, esteVZU, 1)
            'Datos ruidos
            Dim linflujo As DataRow = buscaCuadraFlujoVZU(lineaACT)
            Dim lirad As DataRow = buscaCuadraRadiadoVZU(lineaACT)
            If linflujo IsNot Nothing Then
                lineaACT("F63str") = linflujo("f63")
                lineaACT("F125str") = linflujo("f125")
                lineaACT("F250str") = linflujo("f250")
                lineaACT("F500str") = linflujo("f500")
                lineaACT("F1000str") = linflujo("f1000")
                lineaACT("F2000str") = linflujo("f2000")
                lineaACT("F4000str") = linflujo("f4000")
                lineaACT("F8000str") = linflujo("f8000")
                lineaACT("VK") = linflujo("VK")
                lineaACT("LWAst") = linflujo("LWA")
                ' With ZSQ, each flow band is lowered by the value atenuaZSQ returns for this base
                ' and band index 1 to 8, which runs from f63 to f8000. LWAst is then recomputed
                ' from the lowered bands with calGen.DBA instead of taking the tabulated LWA.
                If miZsq = "ZSQ" Then 'atenua piezas silenc
                    ' DataRow column names are matched case-insensitively, so f63str reads the
                    ' F63str value set above.
                    lineaACT("F63str") = lineaACT("f63str") - atenuaZSQ(lineaACT("B"), 1)
                    lineaACT("F125str") = lineaACT("f125str") - atenuaZSQ(lineaACT("B"), 2)
                    lineaACT("F250str") = lineaACT("f250str") - atenuaZSQ(lineaACT("B"), 3)
                    lineaACT("F500str") = lineaACT("f500str") - atenuaZSQ(lineaACT("B"), 4)
                    lineaACT("F1000str") = lineaACT("f1000str") - atenuaZSQ(lineaACT("B"), 5)
                    lineaACT("F2000str") = lineaACT("f2000str") - atenuaZSQ(lineaACT("B"), 6)
                    lineaACT("F4000str") = lineaACT("f4000str") - atenuaZSQ(lineaACT("B"), 7)
                    lineaACT("F8000str") = lineaACT("f8000str") - atenuaZSQ(lineaACT("B"), 8)

                    lineaACT("LWAst") = calGen.DBA(lineaACT("f63str"), lineaACT("f125str"), lineaACT("f250str"), lineaACT("f500str"), lineaACT("f1000str"), lineaACT("f2000str"), lineaACT("f4000str"), lineaACT("f8000str"))
                End If
                calGen.fijaSTR(lineaACT, 15)
                ' The size given to kLPst is 2·B·H/(B+H), converted to Integer. For example, B 400
                ' and H 200 give 160000 / 600 = 266.67, stored as 267.
                Dim dHyd As Integer = 2 * CInt(lineaACT("B")) * CInt(lineaACT("H")) / (CInt(lineaACT("B")) + CInt(lineaACT("H")))
                lineaACT("LPst") = lineaACT("LWAst") - _klp.kLPst(dHyd, lineaACT("VK"))
                'comprobacion limites
                If lineaACT("LWAst") <= miLwaST Then
                    If lirad IsNot Nothing Then 'datos ruido AB
                        lineaACT("F63ab") = lirad("f63")
                        lineaACT("F125ab") = lirad("f125")
                        lineaACT("F250ab") = lirad("f250")
                        lineaACT("F500ab") = lirad("f500")
                        lineaACT("F1000ab") = lirad("f1000")
                        lineaACT("F2000ab") = lirad("f2000")
                        lineaACT("F4000ab") = lirad("f4000")
                        lineaACT("F8000ab") = lirad("f8000")
                        calGen.fijaAB(lineaACT, 15)
                        lineaACT("LWAab") = lirad("LWA")
                        lineaACT("LPab") = lineaACT("LWAab") - 8
                        If lineaACT("LWAab") > miLwaAB Then Exit Sub
                    End If
                    'otras comprobaciones
                    If lineaACT("VK") < limVk(0) Or lineaACT("VK") > limVk(1) Then Exit Sub
                    If lineaACT("VK") <= 2 And lineaACT("AP") < 100 Then Exit Sub
                    If LimiteAptVs(lineaACT) > lineaACT("AP") Then Exit Sub
                    ' VZUmin and VZUmax come from all flow rows with the same model, Base and
                    ' Altura, at any AP.
                    buscaVZUlimQ(lineaACT)
                    lineaACT("CODIGO") = creaCodigo(lineaACT)
                    lineaACT("TEXTO") = sacaTexto(lineaACT)
                    dtModelos.Rows.Add(lineaACT)
                    RowToObject(lineaACT)
                    miConteo += 1
                End If
            End If
        Else 'buscando VK
            ' As in unaVMPR, the requested VK is stored before the lookups read it back from the
            ' row.
            lineaACT("VK") = esteVk

            Dim linflujo As DataRow = buscaCuadraFlujoVK(lineaACT)
            Dim lirad As DataRow = buscaCuadraRadiadoVK(lineaACT)
            If linflujo IsNot Nothing Then
                lineaACT("VZU") = linflujo("VZU")
                lineaACT("Vs") = calGen.VVarea(lineaACT("AREA") * 1000000, lineaACT("VZU"), 1)
                lineaACT("F63str") = linflujo("f63")
                lineaACT("F125str") = linflujo("f125")
                lineaACT("F250str") = linflujo("f250")
                lineaACT("F500str") = linflujo("f500")
                lineaACT("F1000str") = linflujo("f1000")
                lineaACT("F2000str") = linflujo("f2000")
                lineaACT("F4000str") = linflujo("f4000")
                lineaACT("F8000str") = linflujo("f8000")
                lineaACT("LWAst") = linflujo("LWA")
                ' Same attenuation as the VZU branch. It is applied after the flow bands are
                ' copied and before fijaSTR and the ST limit.
                If miZsq = "ZSQ" Then 'atenua piezas silenc
                    lineaACT("F63str") = lineaACT("f63str") - atenuaZSQ(lineaACT("B"), 1)
                    lineaACT("F125str") = lineaACT("f125str") - atenuaZSQ(lineaACT("B"), 2)
                    lineaACT("F250str") = lineaACT("f250str") - atenuaZSQ(lineaACT("B"), 3)
                    lineaACT("F500str") = lineaACT("f500str") - atenuaZSQ(lineaACT("B"), 4)
                    lineaACT("F1000str") = lineaACT("f1000str") - atenuaZSQ(lineaACT("B"), 5)
                    lineaACT("F2000str") = lineaACT("f2000str") - atenuaZSQ(lineaACT("B"), 6)
                    lineaACT("F4000str") = lineaACT("f4000str") - atenuaZSQ(lineaACT("B"), 7)
                    lineaACT("F8000str") = lineaACT("f8000str") - atenuaZSQ(lineaACT("B"), 8)

                    lineaACT("LWAst") = calGen.DBA(lineaACT("f63str"), lineaACT("f125str"), lineaACT("f250str"), lineaACT("f500str"), lineaACT("f1000str"), lineaACT("f2000str"), lineaACT("f4000str"), lineaACT("f8000str"))
                End If
                calGen.fijaSTR(lineaACT, 15)
                Dim dHyd As Integer = 2 * CInt(lineaACT("B")) * CInt(lineaACT("H")) / (CInt(lineaACT("B")) + CInt(lineaACT("H")))
                lineaACT("LPst") = lineaACT("LWAst") - _klp.kLPst(dHyd, lineaACT("VK"))

                'comprobacion limites
                If lineaACT("LWAst") <= miLwaST Then
                    If lirad IsNot Nothing Then 'datos ruido AB
                        lineaACT("F63ab") = lirad("f63")
                        lineaACT("F125ab") = lirad("f125")
                        lineaACT("F250ab") = lirad("f250")
                        lineaACT("F500ab") = lirad("f500")
                        lineaACT("F1000ab") = lirad("f1000")
                        lineaACT("F2000ab") = lirad("f2000")
                        lineaACT("F4000ab") = lirad("f4000")
                        lineaACT("F8000ab") = lirad("f8000")
                        lineaACT("LWAab") = lirad("LWA")
                        calGen.fijaAB(lineaACT, 15)
                        lineaACT("LPab") = lineaACT("LWAab") - 8
                        If lineaACT("LWAab") > miLwaAB Then Exit Sub
                    End If
                    'otras comprobaciones
                    If lineaACT("VK") < limVk(0) Or lineaACT("VK") > limVk(1) Then Exit Sub
                    If lineaACT("VK") <= 2 And lineaACT("AP") < 100 Then Exit Sub
                    If LimiteAptVs(lineaACT) > lineaACT("AP") Then Exit Sub
                    buscaVZUlimQ(lineaACT)
                    lineaACT("CODIGO") = creaCodigo(lineaACT)
                    lineaACT("TEXTO") = sacaTexto(lineaACT)
                    dtModelos.Rows.Add(lineaACT)
                    RowToObject(lineaACT)
                    miConteo += 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the attenuation for one band of a base width. Column 0 of each table row holds the
    ''' width, and fre 1 to 8 selects the band value in that row. A base that is not listed returns
    ''' 0, leaving the bands unchanged. An fre outside 0 to 8 throws IndexOutOfRangeException.
    ''' </summary>
    Private Function atenuaZSQ(ByVal base As Integer, ByVal fre As Integer) As Integer
        Dim atenua As Integer
        Dim sq As Integer(,) = New Integer(,) {{200, 1, 3, 9, 18, 36, 37, 22, 13},
                                               {300, 1, 2, 4, 8, 15, 14, 9, 6},
                                               {400, 1, 4, 11, 19, 25, 20, 11, 7},
                                               {500, 1, 4, 7, 8, 15, 15, 8, 5},
                                               {600, 1, 3, 9, 18, 36, 37, 22, 13}}
        ' The first row whose column 0 equals base is used; for example, base 300 with fre 2 reads
        ' sq(1, 2).
        For i = 0 To sq.GetUpperBound(0)
            If sq(i, 0) = base Then
                atenua = sq(i, fre)
                Exit For
            End If
        Next
        Return atenua
    End Function
    'rutinas buscas
    'busca Redondos caudal
    Private Function buscaRedondoFlujoVZU(ByVal lineaACT As DataRow) As DataRow
        'calculo de datos de ruido dada VZU y AP
        'devuelve linea interpolada o null en caso de no cumplir limites en origen
        'la busqueda se limita a la AP de la variante
        Dim elModelo = lineaACT("MODELO")
        Dim elDiametro = lineaACT("D")               'limite origen
        Dim laVzu = lineaACT("VZU")                  'limite origen
        Dim lAP = lineaACT("AP")                     'limite requerido activo
        ' First tries an exact catalogue row at this diameter, VZU and AP, and takes the first
        ' match.
        Dim Condicion As String = String.Format("modelo ='{0}' AND diametro ={1} AND VZU ={2} AND AP ={3}", elModelo, elDiametro, laVzu, lAP)
        Dim prima As DataRow() = ruidoflujo.Tables(1).Select(Condicion)
        If prima.Length > 0 Then
            Return prima(0)
        Else
            ' Otherwise, the nearest tabulated VZU at or below the request and the nearest at or
            ' above are each resolved at this AP. For example, VZU 350 with catalogue VZU 300 and
            ' 400 resolves rows at 300 and 400. Below every tabulated VZU, VzuMinR returns 0, and
            ' the bracket lookup then finds a row only if VZU 0 is tabulated.
            Dim linMin = buscaRedondoFlujoLimitesVZU(lineaACT, elModelo, elDiametro, VzuMinR(elModelo, elDiametro, laVzu), lAP)
            ' A missing side means the request cannot be bracketed at this AP, and the caller
            ' drops the candidate.
            If linMin Is Nothing Then Return Nothing
            Dim linMax = buscaRedondoFlujoLimitesVZU(lineaACT, elModelo, elDiametro, VzuMaxR(elModelo, elDiametro, laVzu), lAP)
            If linMax Is Nothing Then Return Nothing
            ' When VZU is tabulated but not at this AP, both sides resolve to the same VZU, so the
            ' AP-interpolated row is returned as it is.
            If linMin("VK") = linMax("VK") And linMin("VZU") = linMax("VZU") = True Then
                Return linMin
            Else
                ' InterVZU returns VK, the bands and LWA interpolated at the requested VZU, with
                ' no VZU column. The VZU branches of the callers read only those columns.
                Return InterVZU(lineaACT, linMin, linMax)
            End If
        End If
    End Function
    ''' <summary>
    ''' Resolves one VZU at the required AP. It returns an exact AP row, or else an interpolation
    ''' between the nearest lower and nearest higher AP of the same VZU. For example, AP 150 with
    ''' rows at 100 and 200 interpolates between them. An AP above or below every tabulated one has
    ''' no partner row and yields Nothing.
    ''' </summary>
    Private Function buscaRedondoFlujoLimitesVZU(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal diametro As Integer, ByVal Vzu As Integer, ByVal AP As Integer) As DataRow
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND VZU ={2} AND AP ={3}", Modelo, diametro, Vzu, AP)
        ' All matched rows share one AP, so the sort does not change which AP is returned; the
        ' last match is taken.
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "AP DESC")
        If fil1.Length > 0 Then
            Return fil1(fil1.Length - 1)
        Else
            ' The nearest lower AP is the first entry of the descending list, and the nearest
            ' higher AP is the first entry of the ascending list.
            Dim fil1min() As DataRow = ruidoflujo.Tables(1).Select(String.Format("modelo ='{0}' AND diametro ={1} AND VZU ={2} AND AP <{3}", Modelo, diametro, Vzu, AP), "AP DESC")
            Dim fil1max() As DataRow = ruidoflujo.Tables(1).Select(String.Format("modelo ='{0}' AND diametro ={1} AND VZU ={2} AND AP >{3}", Modelo, diametro, Vzu, AP), "AP ASC")
            If fil1min.Length = 0 Or fil1max.Length = 0 Then Return Nothing
            Return InterAP(lineaACT, fil1min(0), fil1max(0))
        End If
    End Function
    ''' <summary>
    ''' Returns the largest tabulated VZU not above the request for this model and diameter, at any
    ''' AP, or 0 when there is none.
    ''' </summary>
    Private Function VzuMinR(ByVal Modelo As String, ByVal diametro As Integer, ByVal Vzu As Integer) As Integer
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND VZU <={2}", Modelo, diametro, Vzu)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "VZU DESC")
        If fil1.Length > 0 Then Return fil1(0)("VZU") Else Return 0
    End Function
    ''' <summary>
    ''' Returns the smallest tabulated VZU not below the request for this model and diameter, at any
    ''' AP, or 0 when there is none.
    ''' </summary>
    Private Function VzuMaxR(ByVal Modelo As String, ByVal diametro As Integer, ByVal Vzu As Integer) As Integer
        Dim condcl As String = String.Format("modelo ='{0}' AND  diametro ={1} AND VZU >={2}", Modelo, diametro, Vzu)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "VZU ASC")
        If fil1.Length > 0 Then Return fil1(0)("VZU") Else Return 0
    End Function
    'busca Redondos radiado'
    Private Function buscaRedondoRadiadoVZU(ByVal lineaACT As DataRow) As DataRow
        'calculo de datos de ruido dada VZU y AP
        'devuelve linea interpolada o null en caso de no cumplir limites en origen
        'la busqueda se limita a la AP de la variante
        Dim elModelo = lineaACT("MODELO")
        Dim elDiametro = lineaACT("D")               'limite origen
        Dim laVzu = lineaACT("VZU")                  'limite origen
        Dim lAP = lineaACT("AP")                     'limite requerido activo
        ' Same search as the flow version, additionally restricted to the DS value in miDSdata. DS
        ' must therefore be set before llenaModelos.
        Dim Condicion As String = String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VZU ={3} AND AP ={4}", elModelo, elDiametro, miDSdata, laVzu, lAP)
        Dim prima As DataRow() = ruidoradiado.Tables(1).Select(Condicion)
        If prima.Length > 0 Then
            Return prima(0)
        Else
            ' The VZU brackets come from radiated rows of the same DS, so they can differ from the
            ' flow brackets for the same request.
            Dim linMin = buscaRedondoRadiadoLimitesVZU(lineaACT, elModelo, elDiametro, VzuMinRaR(elModelo, elDiametro, laVzu), lAP)
            If linMin Is Nothing Then Return Nothing
            Dim linMax = buscaRedondoRadiadoLimitesVZU(lineaACT, elModelo, elDiametro, VzuMaxRaR(elModelo, elDiametro, laVzu), lAP)
            If linMax Is Nothing Then Return Nothing
            If linMin("VK") = linMax("VK") And linMin("VZU") = linMax("VZU") = True Then
                Return linMin
            Else
                Return InterVZU(lineaACT, linMin, linMax)
            End If
        End If
    End Function
    ''' <summary>
    ''' Radiated counterpart of buscaRedondoFlujoLimitesVZU with the DS filter. It follows the same
    ''' exact-or-AP-interpolated rule and returns Nothing in the same cases.
    ''' </summary>
    Private Function buscaRedondoRadiadoLimitesVZU(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal diametro As Integer, ByVal Vzu As Integer, ByVal AP As Integer) As DataRow
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VZU ={3} AND AP ={4}", Modelo, diametro, miDSdata, Vzu, AP)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "AP DESC")
        If fil1.Length > 0 Then
            Return fil1(fil1.Length - 1)
        Else
            Dim fil1min() As DataRow = ruidoradiado.Tables(1).Select(String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VZU ={3} AND AP <{4}", Modelo, diametro, miDSdata, Vzu, AP), "AP DESC")
            Dim fil1max() As DataRow = ruidoradiado.Tables(1).Select(String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VZU ={3} AND AP >{4}", Modelo, diametro, miDSdata, Vzu, AP), "AP ASC")
            If fil1min.Length = 0 Or fil1max.Length = 0 Then Return Nothing
            Return InterAP(lineaACT, fil1min(0), fil1max(0))
        End If
    End Function
    ''' <summary>
    ''' Brackets here are taken only from radiated rows of the current DS; returns 0 when none is at
    ''' or below the request.
    ''' </summary>
    Private Function VzuMinRaR(ByVal Modelo As String, ByVal diametro As Integer, ByVal Vzu As Integer) As Integer
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VZU <={3}", Modelo, diametro, miDSdata, Vzu)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "VZU DESC")
        If fil1.Length > 0 Then Return fil1(0)("VZU") Else Return 0
    End Function
    ''' <summary>
    ''' Smallest radiated VZU at or above the request for this DS, or 0 when there is none.
    ''' </summary>
    Private Function VzuMaxRaR(ByVal Modelo As String, ByVal diametro As Integer, ByVal Vzu As Integer) As Integer
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VZU >={3}", Modelo, diametro, miDSdata, Vzu)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "VZU ASC")
        If fil1.Length > 0 Then Return fil1(0)("VZU") Else Return 0
    End Function
    '-----------------------
    Private Sub buscaVZUlimR(ByRef lineaACT As DataRow)
        Dim elModelo = lineaACT("MODELO")
        Dim elD = lineaACT("D")
        ' Min and max of VZU span every flow row of this model and diameter; no AP or DS
        ' restriction applies.
        Dim condiciones As String = String.Format("modelo ='{0}' AND Diametro ={1}", elModelo, elD)
        lineaACT("VZUmin") = ruidoflujo.Tables(1).Compute("min(VZU)", condiciones)
        lineaACT("VZUmax") = ruidoflujo.Tables(1).Compute("max(VZU)", condiciones)
    End Sub
    ''' <summary>
    ''' Public query of the VZU range for a model, optionally with a diameter condition. cD is the
    ''' comparison prefix and gets = appended when it lacks one: an empty cD becomes =, &lt; becomes
    ''' &lt;=, &gt; becomes &gt;=, and &lt;= stays as it is.
    ''' </summary>
    Function sacaVZUsR(ByVal modelo As String, ByVal D As Integer, Optional ByVal cD As String = "") As Integer() Implements IVMP.sacaVZUsR
        ' Three elements are allocated; only index 0 (min) and index 1 (max) are filled, and index
        ' 2 stays 0.
        Dim vzu(2) As Integer
        If Not cD.Contains("=") Then cD = cD & "="
        Dim condiciones As String = String.Format("modelo ='{0}'", modelo)
        ' A D of 0 leaves the diameter unfiltered, giving the range over every diameter of the
        ' model.
        If D <> 0 Then condiciones = condiciones & String.Format(" AND DIAMETRO {0}{1}", cD, D)
        ' When no flow row matches, Compute returns DBNull, and storing that in the Integer array
        ' throws.
        vzu(0) = ruidoflujo.Tables(1).Compute("min(VZU)", condiciones)
        vzu(1) = ruidoflujo.Tables(1).Compute("max(VZU)", condiciones)
        Return vzu
    End Function
    ''' <summary>
    ''' Rectangular counterpart of sacaVZUsR. B and H filter BASE and ALTURA independently, each
    ''' with its own completed prefix, and 0 skips that dimension. For example, B 400 with cB &lt;
    ''' adds AND BASE &lt;=400.
    ''' </summary>
    Function sacaVZUs(ByVal modelo As String, ByVal B As Integer, ByVal H As Integer, Optional ByVal cB As String = "", Optional ByVal cH As String = "") As Integer() Implements IVMP.sacaVZUs
        Dim vzu(2) As Integer
        If Not cB.Contains("=") Then cB = cB & "="
        If Not cH.Contains("=") Then cH = cH & "="
        Dim condiciones As String = String.Format("modelo ='{0}'", modelo)
        If B <> 0 Then condiciones = condiciones & String.Format(" AND BASE {0}{1}", cB, B)
        If H <> 0 Then condiciones = condiciones & String.Format(" AND ALTURA {0}{1}", cH, H)
        vzu(0) = ruidoflujo.Tables(1).Compute("min(VZU)", condiciones)
        vzu(1) = ruidoflujo.Tables(1).Compute("max(VZU)", condiciones)
        Return vzu
    End Function
    'busca cuadradas flujo'
    Private Function buscaCuadraFlujoVZU(ByVal lineaACT As DataRow) As DataRow
        'calculo de datos de ruido dada VZU y AP
        'devuelve linea interpolada o null en caso de no cumplir limites en origen
        'la busqueda se limita a la AP de la variante
        Dim elModelo = lineaACT("MODELO")
        Dim elB = lineaACT("B")                    'limite origen
        Dim elH = lineaACT("H")                    'limite origen
        Dim laVzu = lineaACT("VZU")                      'limite origen
        Dim lAP = lineaACT("AP")                         'limite requerido activo
        ' Rectangular counterpart of buscaRedondoFlujoVZU, keyed by Base and Altura instead of
        ' diametro. The exact-then-bracket rules and the Nothing cases are the same.
        Dim Condicion As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VZU ={3} AND AP ={4}", elModelo, elB, elH, laVzu, lAP)
        Dim prima As DataRow() = ruidoflujo.Tables(1).Select(Condicion)
        If prima.Length > 0 Then
            Return prima(0)
        Else
            ' Brackets are searched among flow rows with this exact Base and Altura. A VZU outside
            ' their tabulated range gives 0 on one side, which normally ends in Nothing.
            Dim linMin = buscaCuadraFlujoLimitesVZU(lineaACT, elModelo, elB, elH, VzuMinQ(elModelo, elB, elH, laVzu), lAP)
            If linMin Is Nothing Then Return Nothing
            Dim linMax = buscaCuadraFlujoLimitesVZU(lineaACT, elModelo, elB, elH, VzuMaxQ(elModelo, elB, elH, laVzu), lAP)
            If linMax Is Nothing Then Return Nothing
            If linMin("VK") = linMax("VK") And linMin("VZU") = linMax("VZU") = True Then
                Return linMin
            Else
                Return InterVZU(lineaACT, linMin, linMax)
            End If
        End If
    End Function
    ''' <summary>
    ''' Resolves one VZU for a Base/Altura pair at the required AP. It returns an exact row, or an
    ''' interpolation between the nearest lower and nearest higher AP, or Nothing when either is
    ''' missing.
    ''' </summary>
    Private Function buscaCuadraFlujoLimitesVZU(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal Vzu As Integer, ByVal AP As Integer) As DataRow
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VZU ={3} AND AP ={4}", Modelo, base, altura, Vzu, AP)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "AP DESC")
        If fil1.Length > 0 Then
            Return fil1(fil1.Length - 1)
        Else
            Dim fil1min() As DataRow = ruidoflujo.Tables(1).Select(String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VZU ={3} AND AP <{4}", Modelo, base, altura, Vzu, AP), "AP DESC")
            Dim fil1max() As DataRow = ruidoflujo.Tables(1).Select(String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VZU ={3} AND AP >{4}", Modelo, base, altura, Vzu, AP), "AP ASC")
            If fil1min.Length = 0 Or fil1max.Length = 0 Then Return Nothing
            Return InterAP(lineaACT, fil1min(0), fil1max(0))
        End If
    End Function
    ''' <summary>
    ''' Returns the nearest VZU at or below the request among flow rows of this Base and Altura at
    ''' any AP, or 0 when there is none.
    ''' </summary>
    Private Function VzuMinQ(ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal Vzu As Integer) As Integer
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VZU <={3}", Modelo, base, altura, Vzu)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "VZU DESC")
        If fil1.Length > 0 Then Return fil1(0)("VZU") Else Return 0
    End Function
    ''' <summary>
    ''' Returns the nearest VZU at or above the request among flow rows of this Base and Altura at
    ''' any AP, or 0 when there is none.
    ''' </summary>
    Private Function VzuMaxQ(ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal Vzu As Integer) As Integer
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VZU >={3}", Modelo, base, altura, Vzu)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "VZU ASC")
        If fil1.Length > 0 Then Return fil1(0)("VZU") Else Return 0
    End Function
    'busca cuadradas radiado'
    Private Function buscaCuadraRadiadoVZU(ByVal lineaACT As DataRow) As DataRow
        'calculo de datos de ruido dada VZU y AP
        'devuelve linea interpolada o null en caso de no cumplir limites en origen
        'la busqueda se limita a la AP de la variante
        Dim elModelo = lineaACT("MODELO")
        Dim elB = lineaACT("B")                    'limite origen
        Dim elH = lineaACT("H")                    'limite origen
        Dim laVzu = lineaACT("VZU")                      'limite origen
        Dim lAP = lineaACT("AP")                         'limite requerido activo
        ' Adds the DS filter to the rectangular flow search. Brackets and AP resolution are
        ' otherwise identical.
        Dim Condicion As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VZU ={4} AND AP ={5}", elModelo, elB, elH, miDSdata, laVzu, lAP)
        Dim prima As DataRow() = ruidoradiado.Tables(1).Select(Condicion)
        If prima.Length > 0 Then
            Return prima(0)
        Else
            Dim linMin = buscaCuadraRadiadoLimitesVZU(lineaACT, elModelo, elB, elH, VzuMinRaQ(elModelo, elB, elH, laVzu), lAP)
            If linMin Is Nothing Then Return Nothing
            Dim linMax = buscaCuadraRadiadoLimitesVZU(lineaACT, elModelo, elB, elH, VzuMaxRaQ(elModelo, elB, elH, laVzu), lAP)
            If linMax Is Nothing Then Return Nothing
            If linMin("VK") = linMax("VK") And linMin("VZU") = linMax("VZU") = True Then
                Return linMin
            Else
                Return InterVZU(lineaACT, linMin, linMax)
            End If
        End If
    End Function
    ''' <summary>
    ''' Radiated Base/Altura counterpart of the AP resolution, restricted to the current DS.
    ''' </summary>
    Private Function buscaCuadraRadiadoLimitesVZU(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal Vzu As Integer, ByVal AP As Integer) As DataRow
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VZU ={4} AND AP ={5}", Modelo, base, altura, miDSdata, Vzu, AP)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "AP DESC")
        If fil1.Length > 0 Then
            Return fil1(fil1.Length - 1)
        Else
            Dim fil1min() As DataRow = ruidoradiado.Tables(1).Select(String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VZU ={4} AND AP <{5}", Modelo, base, altura, miDSdata, Vzu, AP), "AP DESC")
            Dim fil1max() As DataRow = ruidoradiado.Tables(1).Select(String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VZU ={4} AND AP >{5}", Modelo, base, altura, miDSdata, Vzu, AP), "AP ASC")
            If fil1min.Length = 0 Or fil1max.Length = 0 Then Return Nothing
            Return InterAP(lineaACT, fil1min(0), fil1max(0))
        End If
    End Function
    ''' <summary>
    ''' Bracket search limited to radiated rows of this Base, Altura and DS.
    ''' </summary>
    Private Function VzuMinRaQ(ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal Vzu As Integer) As Integer
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VZU <={4}", Modelo, base, altura, miDSdata, Vzu)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "VZU DESC")
        If fil1.Length > 0 Then Return fil1(0)("VZU") Else Return 0
    End Function
    ''' <summary>
    ''' Upper bracket among radiated rows of this Base, Altura and DS, or 0 when there is none.
    ''' </summary>
    Private Function VzuMaxRaQ(ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal Vzu As Integer) As Integer
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VZU >={4}", Modelo, base, altura, miDSdata, Vzu)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "VZU ASC")
        If fil1.Length > 0 Then Return fil1(0)("VZU") Else Return 0
    End Function
    '-----------------------
    Private Sub buscaVZUlimQ(ByRef lineaACT As DataRow)
        Dim elModelo = lineaACT("MODELO")
        Dim elB = lineaACT("B")
        Dim elH = lineaACT("H")
        ' Min and max of VZU span every flow row of this model, Base and Altura, regardless of AP.
        Dim condiciones As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2}", elModelo, elB, elH)
        lineaACT("VZUmin") = ruidoflujo.Tables(1).Compute("min(VZU)", condiciones)
        lineaACT("VZUmax") = ruidoflujo.Tables(1).Compute("max(VZU)", condiciones)
    End Sub
    'busca redondas por VK'
    Private Function buscaRedondoFlujoVK(ByVal lineaACT As DataRow) As DataRow
        Dim elModelo = lineaACT("MODELO")
        Dim elDiametro = lineaACT("D")                ' limite origen
        ' VK keeps its decimals, written with a point as the filters need, so a requested 2.5
        ' finds no row and InterVK interpolates between the tabulated VK 2 and 4.
        Dim laVK As String = Replace(CStr(lineaACT("VK")), ",", ".")          ' limite origen
        Dim lAP = lineaACT("AP")                      ' limite requerido activo
        Dim Condicion As String = String.Format("modelo ='{0}' AND diametro ={1} AND VK ={2} AND AP ={3}", elModelo, elDiametro, laVK, lAP)
        Dim prima As DataRow() = ruidoflujo.Tables(1).Select(Condicion)
        If prima.Length > 0 Then
            Return prima(0)
        Else
            ' VKMin and VKMax return Integer, so the bracket VKs are whole numbers, and the
            ' bracket lookups filter on those whole values. A VK above every tabulated one makes
            ' VKMax return 0.
            Dim linMin = buscaRedondoFlujoLimitesVK(lineaACT, elModelo, elDiametro, VKMin(elModelo, elDiametro, laVK), lAP)
            If linMin Is Nothing Then Return Nothing
            Dim linMax = buscaRedondoFlujoLimitesVK(lineaACT, elModelo, elDiametro, VKMax(elModelo, elDiametro, laVK), lAP)
            If linMax Is Nothing Then Return Nothing
            ' Equal VK on both sides means the requested VK is in the catalogue but not at this AP.
            ' linMin is then already the AP-interpolated row.
            If linMin("VK") = linMax("VK") And linMin("VK") = linMax("VK") = True Then
                Return linMin
            Else
                ' InterVK returns VZU, the bands and LWA interpolated at the requested VK, with no
                ' VK column. The VK branches of the callers never read VK from it.
                Return InterVK(lineaACT, linMin, linMax)
            End If

        End If
    End Function
    ''' <summary>
    ''' Same exact-or-AP-interpolation rule as the VZU version, with VK as the fixed key. Nothing is
    ''' returned when the AP cannot be bracketed.
    ''' </summary>
    Private Function buscaRedondoFlujoLimitesVK(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal diametro As Integer, ByVal VK As Integer, ByVal AP As Integer) As DataRow
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND VK ={2} AND AP ={3}", Modelo, diametro, VK, AP)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "AP DESC")
        If fil1.Length > 0 Then
            Return fil1(fil1.Length - 1)
        Else
            Dim fil1min() As DataRow = ruidoflujo.Tables(1).Select(String.Format("modelo ='{0}' AND diametro ={1} AND VK ={2} AND AP <{3}", Modelo, diametro, VK, AP), "AP DESC")
            Dim fil1max() As DataRow = ruidoflujo.Tables(1).Select(String.Format("modelo ='{0}' AND diametro ={1} AND VK ={2} AND AP >{3}", Modelo, diametro, VK, AP), "AP ASC")
            If fil1min.Length = 0 Or fil1max.Length = 0 Then Return Nothing
            Return InterAP(lineaACT, fil1min(0), fil1max(0))
        End If
    End Function
    Private Function VKMin(ByVal Modelo As String, ByVal diametro As Integer, ByVal VK As String) As Integer
        ' The VK string arrives with a decimal point, so the filter parses it as a number; the
        ' match with the greatest VK not above it is taken.
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND VK <={2}", Modelo, diametro, VK)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "VK DESC")
        If fil1.Length > 0 Then Return fil1(0)("VK") Else Return 0
    End Function
    Private Function VKMax(ByVal Modelo As String, ByVal diametro As Integer, ByVal VK As String) As Integer
        ' The smallest VK not below the request is taken, at any AP; returns 0 when none exists.
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND VK >={2}", Modelo, diametro, VK)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "VK ASC")
        If fil1.Length > 0 Then Return fil1(0)("VK") Else Return 0
    End Function
    Private Function buscaRedondoRadiadoVK(ByVal lineaACT As DataRow) As DataRow
        Dim elModelo = lineaACT("MODELO")
        Dim elDiametro = lineaACT("D")                ' limite origen
        Dim laVK As String = Replace(CStr(lineaACT("VK")), ",", ".")          ' limite origen
        Dim lAP = lineaACT("AP")                      ' limite requerido activo
        ' Adds the DS filter from miDSdata; otherwise identical to buscaRedondoFlujoVK.
        Dim Condicion As String = String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VK ={3} AND AP ={4}", elModelo, elDiametro, miDSdata, laVK, lAP)
        Dim prima As DataRow() = ruidoradiado.Tables(1).Select(Condicion)
        If prima.Length > 0 Then
            Return prima(0)
        Else
            ' Brackets come from radiated rows of this DS and may differ from the flow brackets.
            Dim linMin = buscaRedondoRadiadoLimitesVK(lineaACT, elModelo, elDiametro, VKMinRa(elModelo, elDiametro, laVK), lAP)
            If linMin Is Nothing Then Return Nothing
            Dim linMax = buscaRedondoRadiadoLimitesVK(lineaACT, elModelo, elDiametro, VKMaxRa(elModelo, elDiametro, laVK), lAP)
            If linMax Is Nothing Then Return Nothing
            If linMin("VK") = linMax("VK") And linMin("VK") = linMax("VK") = True Then
                Return linMin
            Else
                Return InterVK(lineaACT, linMin, linMax)
            End If

        End If
    End Function
    ''' <summary>
    ''' Resolves one whole-number VK at the required AP among radiated rows of the current DS.
    ''' </summary>
    Private Function buscaRedondoRadiadoLimitesVK(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal diametro As Integer, ByVal VK As Integer, ByVal AP As Integer) As DataRow
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VK ={3} AND AP ={4}", Modelo, diametro, miDSdata, VK, AP)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "AP DESC")
        If fil1.Length > 0 Then
            Return fil1(fil1.Length - 1)
        Else
            Dim fil1min() As DataRow = ruidoradiado.Tables(1).Select(String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VK ={3} AND AP <{4}", Modelo, diametro, miDSdata, VK, AP), "AP DESC")
            Dim fil1max() As DataRow = ruidoradiado.Tables(1).Select(String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VK ={3} AND AP >{4}", Modelo, diametro, miDSdata, VK, AP), "AP ASC")
            If fil1min.Length = 0 Or fil1max.Length = 0 Then Return Nothing
            Return InterAP(lineaACT, fil1min(0), fil1max(0))
        End If
    End Function
    Private Function VKMinRa(ByVal Modelo As String, ByVal diametro As Integer, ByVal VK As String) As Integer
        ' Lower VK bracket among radiated rows of this diameter and DS, or 0 when there is none.
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VK <={3}", Modelo, diametro, miDSdata, VK)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "VK DESC")
        If fil1.Length > 0 Then Return fil1(0)("VK") Else Return 0
    End Function
    Private Function VKMaxRa(ByVal Modelo As String, ByVal diametro As Integer, ByVal VK As String) As Integer
        ' Upper VK bracket among radiated rows of this diameter and DS, or 0 when there is none.
        Dim condcl As String = String.Format("modelo ='{0}' AND diametro ={1} AND DS ='{2}' AND VK >={3}", Modelo, diametro, miDSdata, VK)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "VK ASC")
        If fil1.Length > 0 Then Return fil1(0)("VK") Else Return 0
    End Function
    'busca cuadradas flujo por vk'
    Private Function buscaCuadraFlujoVK(ByVal lineaACT As DataRow) As DataRow
        Dim elModelo = lineaACT("MODELO")
        Dim elB = lineaACT("B")           'limite origen
        Dim elH = lineaACT("H")           'limite origen
        Dim laVK As String = Replace(CStr(lineaACT("VK")), ",", ".")         'limite origen
        Dim lAP = lineaACT("AP")                         'limite requerido activo
        ' Rectangular VK search keyed by Base and Altura. It uses the same exact-then-bracket
        ' order as the round version.
        Dim Condicion As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VK ={3} AND AP ={4}", elModelo, elB, elH, laVK, lAP)
        Dim prima As DataRow() = ruidoflujo.Tables(1).Select(Condicion)
        If prima.Length > 0 Then
            Return prima(0)
        Else
            ' Brackets come from flow rows with this Base and Altura, each resolved at the
            ' required AP.
            Dim linMin = buscaCuadraFlujoLimitesVK(lineaACT, elModelo, elB, elH, VKMinQ(elModelo, elB, elH, laVK), lAP)
            If linMin Is Nothing Then Return Nothing
            Dim linMax = buscaCuadraFlujoLimitesVK(lineaACT, elModelo, elB, elH, VKMaxQ(elModelo, elB, elH, laVK), lAP)
            If linMax Is Nothing Then Return Nothing
            If linMin("VK") = linMax("VK") And linMin("VK") = linMax("VK") = True Then
                Return linMin
            Else
                Return InterVK(lineaACT, linMin, linMax)
            End If
        End If
    End Function
    ''' <summary>
    ''' Resolves one whole-number VK for a Base/Altura pair at the required AP. It returns an exact
    ''' row, or an AP interpolation, or Nothing.
    ''' </summary>
    Private Function buscaCuadraFlujoLimitesVK(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal VK As Integer, ByVal AP As Integer) As DataRow
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VK ={3} AND AP ={4}", Modelo, base, altura, VK, AP)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "AP DESC")
        If fil1.Length > 0 Then
            Return fil1(fil1.Length - 1)
        Else
            Dim fil1min() As DataRow = ruidoflujo.Tables(1).Select(String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VK ={3} AND AP <{4}", Modelo, base, altura, VK, AP), "AP DESC")
            Dim fil1max() As DataRow = ruidoflujo.Tables(1).Select(String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VK ={3} AND AP >{4}", Modelo, base, altura, VK, AP), "AP ASC")
            If fil1min.Length = 0 Or fil1max.Length = 0 Then Return Nothing
            Return InterAP(lineaACT, fil1min(0), fil1max(0))
        End If
    End Function
    Private Function VKMinQ(ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal VK As String) As Integer
        ' Returns the greatest VK not above the request for this Base and Altura, or 0 when there
        ' is none.
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VK <={3}", Modelo, base, altura, VK)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "VK DESC")
        If fil1.Length > 0 Then Return fil1(0)("VK") Else Return 0
    End Function
    Private Function VKMaxQ(ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal VK As String) As Integer
        ' Returns the smallest VK not below the request for this Base and Altura, or 0 when there
        ' is none.
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND VK >={3}", Modelo, base, altura, VK)
        Dim fil1() As DataRow = ruidoflujo.Tables(1).Select(condcl, "VK ASC")
        If fil1.Length > 0 Then Return fil1(0)("VK") Else Return 0
    End Function
    'busca cuadradas radiado por vk
    Private Function buscaCuadraRadiadoVK(ByVal lineaACT As DataRow) As DataRow
        Dim elModelo = lineaACT("MODELO")
        Dim elB = lineaACT("B")           'limite origen
        Dim elH = lineaACT("H")           'limite origen
        Dim laVK As String = Replace(CStr(lineaACT("VK")), ",", ".")         'limite origen
        Dim lAP = lineaACT("AP")                         'limite requerido activo
        ' Adds the DS filter to the rectangular VK search.
        Dim Condicion As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VK ={4} AND AP ={5}", elModelo, elB, elH, miDSdata, laVK, lAP)
        Dim prima As DataRow() = ruidoradiado.Tables(1).Select(Condicion)
        If prima.Length > 0 Then
            Return prima(0)
        Else
            Dim linMin = buscaCuadraRadiadoLimitesVK(lineaACT, elModelo, elB, elH, VKMinRaQ(elModelo, elB, elH, laVK), lAP)
            If linMin Is Nothing Then Return Nothing
            Dim linMax = buscaCuadraRadiadoLimitesVK(lineaACT, elModelo, elB, elH, VKMaxRaQ(elModelo, elB, elH, laVK), lAP)
            If linMax Is Nothing Then Return Nothing
            If linMin("VK") = linMax("VK") And linMin("VK") = linMax("VK") = True Then
                Return linMin
            Else
                Return InterVK(lineaACT, linMin, linMax)
            End If
        End If
    End Function
    ''' <summary>
    ''' Radiated, DS-restricted counterpart of buscaCuadraFlujoLimitesVK.
    ''' </summary>
    Private Function buscaCuadraRadiadoLimitesVK(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal VK As Integer, ByVal AP As Integer) As DataRow
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VK ={4} AND AP ={5}", Modelo, base, altura, miDSdata, VK, AP)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "AP DESC")
        If fil1.Length > 0 Then
            Return fil1(fil1.Length - 1)
        Else
            Dim fil1min() As DataRow = ruidoradiado.Tables(1).Select(String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VK ={4} AND AP <{5}", Modelo, base, altura, miDSdata, VK, AP), "AP DESC")
            Dim fil1max() As DataRow = ruidoradiado.Tables(1).Select(String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VK ={4} AND AP >{5}", Modelo, base, altura, miDSdata, VK, AP), "AP ASC")
            If fil1min.Length = 0 Or fil1max.Length = 0 Then Return Nothing
            Return InterAP(lineaACT, fil1min(0), fil1max(0))
        End If
    End Function
    Private Function VKMinRaQ(ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal VK As String) As Integer
        ' Lower VK bracket among radiated rows of this Base, Altura and DS.
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VK <={4}", Modelo, base, altura, miDSdata, VK)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "VK DESC")
        If fil1.Length > 0 Then Return fil1(0)("VK") Else Return 0
    End Function
    Private Function VKMaxRaQ(ByVal Modelo As String, ByVal base As Integer, ByVal altura As Integer, ByVal VK As String) As Integer
        ' Upper VK bracket among radiated rows of this Base, Altura and DS.
        Dim condcl As String = String.Format("modelo ='{0}' AND Base ={1} AND Altura ={2} AND DS ='{3}' AND VK >={4}", Modelo, base, altura, miDSdata, VK)
        Dim fil1() As DataRow = ruidoradiado.Tables(1).Select(condcl, "VK ASC")
        If fil1.Length > 0 Then Return fil1(0)("VK") Else Return 0
    End Function
    ''' <summary>
    ''' Builds a one-row result in a throwaway table so that callers read it by the same column
    ''' names as catalogue rows. VK and VZU are copied from the lower-AP row; only the fixed key,
    ''' VZU or VK, is equal in both rows. Ap is the requested AP, and the bands and LWA are
    ''' interpolated over AP as whole numbers.
    ''' </summary>
    Private Function InterAP(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow
        Dim dtAP As New DataTable
        With dtAP.Columns
            .Add("VK", GetType(System.Double))
            .Add("VZU", GetType(System.Int32))
            .Add("Ap", GetType(System.Int32))
            .Add("f63", GetType(System.Int32))
            .Add("f125", GetType(System.Int32))
            .Add("f250", GetType(System.Int32))
            .Add("f500", GetType(System.Int32))
            .Add("f1000", GetType(System.Int32))
            .Add("f2000", GetType(System.Int32))
            .Add("f4000", GetType(System.Int32))
            .Add("f8000", GetType(System.Int32))
            .Add("LWA", GetType(System.Int32))
        End With
        dtAP.AcceptChanges()
        Dim miLinea As DataRow = dtAP.NewRow
        miLinea("VK") = linIN("VK")
        miLinea("VZU") = linIN("VZU")
        miLinea("Ap") = linAC("AP")
        miLinea("f63") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f63"), linSU("f63"), esEntero)
        miLinea("f125") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f125"), linSU("f125"), esEntero)
        miLinea("f250") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f250"), linSU("f250"), esEntero)
        miLinea("f500") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f500"), linSU("f500"), esEntero)
        miLinea("f1000") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f1000"), linSU("f1000"), esEntero)
        miLinea("f2000") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f2000"), linSU("f2000"), esEntero)
        miLinea("f4000") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f4000"), linSU("f4000"), esEntero)
        miLinea("f8000") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f8000"), linSU("f8000"), esEntero)
        miLinea("f8000") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f8000"), linSU("f8000"), esEntero)
        miLinea("LWA") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("LWA"), linSU("LWA"), esEntero)
        ' Adding the row attaches it to its table, so callers read it like a catalogue row.
        dtAP.Rows.Add(miLinea)
        Return miLinea
    End Function
    ''' <summary>
    ''' Interpolates over VZU between two rows already resolved at the required AP. VK keeps one
    ''' decimal, while the bands and LWA come out as whole numbers. The result has no VZU or AP
    ''' column.
    ''' </summary>
    Private Function InterVZU(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow
        Dim dtVZU As New DataTable
        With dtVZU.Columns
            .Add("VK", GetType(System.Double))
            .Add("f63", GetType(System.Int32))
            .Add("f125", GetType(System.Int32))
            .Add("f250", GetType(System.Int32))
            .Add("f500", GetType(System.Int32))
            .Add("f1000", GetType(System.Int32))
            .Add("f2000", GetType(System.Int32))
            .Add("f4000", GetType(System.Int32))
            .Add("f8000", GetType(System.Int32))
            .Add("LWA", GetType(System.Int32))
        End With
        dtVZU.AcceptChanges()
        Dim miLinea As DataRow = dtVZU.NewRow
        miLinea("VK") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("VK"), linSU("VK"), esReal)
        miLinea("f63") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("f63"), linSU("f63"), esEntero)
        miLinea("f125") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("f125"), linSU("f125"), esEntero)
        miLinea("f250") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("f250"), linSU("f250"), esEntero)
        miLinea("f500") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("f500"), linSU("f500"), esEntero)
        miLinea("f1000") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("f1000"), linSU("f1000"), esEntero)
        miLinea("f2000") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("f2000"), linSU("f2000"), esEntero)
        miLinea("f4000") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("f4000"), linSU("f4000"), esEntero)
        miLinea("f8000") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("f8000"), linSU("f8000"), esEntero)
        miLinea("LWA") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("LWA"), linSU("LWA"), esEntero)
        dtVZU.Rows.Add(miLinea)
        Return miLinea
    End Function
    ''' <summary>
    ''' Interpolates over VK between two rows resolved at the required AP, with VZU and every band
    ''' as whole numbers. For example, a requested VK of 2.5 between rows at VK 2 and 4 is
    ''' interpolated at 2.5 within the span 2 to 4.
    ''' </summary>
    Private Function InterVK(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow
        Dim dtVK As New DataTable
        With dtVK.Columns
            .Add("VZU", GetType(System.Int32))
            .Add("f63", GetType(System.Int32))
            .Add("f125", GetType(System.Int32))
            .Add("f250", GetType(System.Int32))
            .Add("f500", GetType(System.Int32))
            .Add("f1000", GetType(System.Int32))
            .Add("f2000", GetType(System.Int32))
            .Add("f4000", GetType(System.Int32))
            .Add("f8000", GetType(System.Int32))
            .Add("LWA", GetType(System.Int32))
        End With
        dtVK.AcceptChanges()
        Dim miLinea As DataRow = dtVK.NewRow
        miLinea("VZU") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("VZU"), linSU("VZU"), esEntero)
        miLinea("f63") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("f63"), linSU("f63"), esEntero)
        miLinea("f125") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("f125"), linSU("f125"), esEntero)
        miLinea("f250") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("f250"), linSU("f250"), esEntero)
        miLinea("f500") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("f500"), linSU("f500"), esEntero)
        miLinea("f1000") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("f1000"), linSU("f1000"), esEntero)
        miLinea("f2000") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("f2000"), linSU("f2000"), esEntero)
        miLinea("f4000") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("f4000"), linSU("f4000"), esEntero)
        miLinea("f8000") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("f8000"), linSU("f8000"), esEntero)
        miLinea("LWA") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("LWA"), linSU("LWA"), esEntero)
        dtVK.Rows.Add(miLinea)
        Return miLinea
    End Function
    'rutinas tratamiento lineas ----------------------------------------------------------
    Private Sub separaSTR(ByVal LinAc As DataRow)
        Dim a As Integer = -4
        Dim b As Integer = -3
        Dim c As Integer = -2
        Dim d As Integer = -1
        Dim e As Integer = 0
        Dim f As Integer = -1
        Dim g As Integer = -2
        Dim h As Integer = -3
        LinAc("f63str") = LinAc("LWAstr") + a
        LinAc("f125str") = LinAc("LWAstr") + b
        LinAc("f250str") = LinAc("LWAstr") + c
        LinAc("f500str") = LinAc("LWAstr") + d
        LinAc("f1000str") = LinAc("LWAstr") + e
        LinAc("f2000str") = LinAc("LWAstr") + f
        LinAc("f4000str") = LinAc("LWAstr") + g
        LinAc("f8000str") = LinAc("LWAstr") + h
    End Sub
    Private Sub separaAB(ByVal LinAc As DataRow)
        Dim a As Integer = -4
        Dim b As Integer = -3
        Dim c As Integer = -2
        Dim d As Integer = -1
        Dim e As Integer = 0
        Dim f As Integer = -1
        Dim g As Integer = -2
        Dim h As Integer = -3
        LinAc("f63ab") = LinAc("LWAab") + a
        LinAc("f125ab") = LinAc("LWAab") + b
        LinAc("f250ab") = LinAc("LWAab") + c
        LinAc("f500ab") = LinAc("LWAab") + d
        LinAc("f1000ab") = LinAc("LWAab") + e
        LinAc("f2000ab") = LinAc("LWAab") + f
        LinAc("f4000ab") = LinAc("LWAab") + g
        LinAc("f8000ab") = LinAc("LWAab") + h
    End Sub
    ''' <summary>
    ''' Returns the lowest AP allowed for the row's Vs, a cubic in Vs rounded to a whole number.
    ''' </summary>
    Private Function LimiteAptVs(ByVal lin As DataRow) As Integer
        Dim v_vel As Double = lin("Vs")
        ' For example, Vs 5 gives 3.1125 + 19.8425 + 7.7255 + 44.3333 = 74.98, rounded to 75. A
        ' variant at that speed needs an AP of at least 75.
        Return Math.Round((0.0249 * v_vel ^ 3) + (0.7937 * v_vel ^ 2) + (1.5451 * v_vel) + 44.3333, 0)
    End Function
    ''' <summary>
    ''' Builds the order code. VMPR uses D padded to three digits and includes CONEXION; other
    ''' models use B-H and omit CONEXION.
    ''' </summary>
    Function creaCodigo(l As DataRow) As String Implements IVMP.creaCodigo
        ' VZU is padded to four digits. For example, VMPR with D 80 and VZU 250 gives
        ' VMPR-080-<material>-0250-<conexion>-<ds>-<motor>.
        Dim r = $"{l("MODELO")}-{(If(l("MODELO") = "VMPR", l("D").ToString.PadLeft(3, "0"), $"{l("B")}-{l("H")}"))}-{l("MATERIAL")}-{l("VZU").ToString.Trim.PadLeft(4, "0")}{(If(l("MODELO") = "VMPR", "-" & l("CONEXION"), ""))}-{l("DS")}-{l("MOTOR")}"
        Return r
    End Function
    ''' <summary>
    ''' Joins localized fragments with " | " in a fixed order: model, size, material, VZU,
    ''' connection for VMPR only, DS, motor. [D], [B], [H] and [V] in the texts are replaced with
    ''' the row's values. The NW, B, H and REGULACION lookups must each find exactly one row,
    ''' because Replace is applied to busTexto's result; elsewhere, a missing text renders as empty.
    ''' </summary>
    Function sacaTexto(l As DataRow) As String Implements IVMP.sacaTexto
        Dim r As String = ""
        'VMP
        r += $"{busTexto("VMP", l("MODELO"))}{" | "}"
        'rest vmp
        If l("MODELO") = "VMPR" Then
            r += $"{busTexto("NW").Replace("[D]", CStr(l("D")))}{" | "}"
        Else
            r += $"{busTexto("B").Replace("[B]", CStr(l("B")))}{" | "}"
            r += $"{busTexto("H").Replace("[H]", CStr(l("H")))}{" | "}"
        End If
        'material
        r += $"{busTexto("MATERIAL", l("MATERIAL"))}{" | "}"
        'Regulamiento
        r += $"{busTexto("REGULACION").Replace("[V]", $"{l("VZU")}")}{" | "}"
        'conexion
        If l("MODELO") = "VMPR" Then
            r += $"{busTexto("CONEXION", l("CONEXION"))}{" | "}"
        End If
        'DS
        r += $"{busTexto("DS", l("DS"))}{" | "}"
        'MOTOR
        r += $"{busTexto("MOTOR", l("MOTOR"))}"
        Return r
    End Function
    ''' <summary>
    ''' Returns Nothing unless exactly one _textos row has this var and opc. The opc -- is used for
    ''' texts that take no option.
    ''' </summary>
    Private Function busTexto(var As String, Optional opc As String = "--") As String
        Dim r As String
        Dim filas As DataRow() = _textos.Select($"var ='{var}' AND opc='{opc}'")
        If filas.Length = 1 Then r = filas(0)("texto") Else r = Nothing
        Return r
    End Function
    ''' <summary>
    ''' Copies the accepted row into an objVMP and appends it to _listVmpro. D, B and H become 0
    ''' when DBNull, and CONEXION and ZSQ become empty. Any exception is swallowed, and the row then
    ''' stays in dtModelos without a matching object.
    ''' </summary>
    Private Sub RowToObject(l As DataRow)
        Try
            Dim pVmp As New objVMP
            pVmp.MODELO = l("MODELO")
            pVmp.D = If(IsDBNull(l("D")), 0, l("D"))
            pVmp.B = If(IsDBNull(l("B")), 0, l("B"))
            pVmp.H = If(IsDBNull(l("H")), 0, l("H"))

            pVmp.AREA = l("AREA")
            pVmp.VZU = l("VZU")
            pVmp.VZUmin = l("VZUmin")
            pVmp.VZUmax = l("VZUmax")
            pVmp.AP = l("AP")
            ' The object's VK property receives the row's Vs column, and RS receives the row's VK
            ' column.
            pVmp.VK = l("VS")
            pVmp.RS = l("VK")

            pVmp.F63str = l("F63str")
            pVmp.F125str = l("F125str")
            pVmp.F250str = l("F250str")
            pVmp.F500str = l("F500str")
            pVmp.F1000str = l("F1000str")
            pVmp.F2000str = l("F2000str")
            pVmp.F4000str = l("F4000str")
            pVmp.F8000str = l("F8000str")
            pVmp.LWAst = l("LWAst")

            pVmp.F63ab = l("F63ab")
            pVmp.F125ab = l("F125ab")
            pVmp.F250ab = l("F250ab")
            pVmp.F500ab = l("F500ab")
            pVmp.F1000ab = l("F1000ab")
            pVmp.F2000ab = l("F2000ab")
            pVmp.F4000ab = l("F4000ab")
            pVmp.F8000ab = l("F8000ab")
            pVmp.LWAab = l("LWAab")

            pVmp.LPst = l("LPst")
            pVmp.LPab = l("LPab")

            pVmp.CODIGO = l("CODIGO")
            pVmp.TEXTO = l("TEXTO")

            pVmp.MATERIAL = l("MATERIAL")
            pVmp.DS = l("DS")
            pVmp.MOTOR = l("MOTOR")
            pVmp.CONEXION = If(IsDBNull(l("CONEXION")), "", l("CONEXION"))
            pVmp.ZSQ = If(IsDBNull(l("ZSQ")), "", l("ZSQ"))
            pVmp.PRECIO = l("PRECIO")
            pVmp.PG = l("PG")
            pVmp.DLLVERSION = l("DLLVERSION")
            _listVmpro.Add(pVmp)
        Catch ex As Exception
        End Try
    End Sub
    'rutinas de creacion de linea de modelos------------------------------------------------------
    Private Sub creaModelos()
        dtModelos.TableName = "REGULADORES"
        With dtModelos.Columns
            .Add("MODELO", GetType(System.String))
            .Add("B", GetType(System.Int32))
            .Add("H", GetType(System.Int32))
            .Add("D", GetType(System.Int32))
            .Add("AREA", GetType(System.Double))
            .Add("AP", GetType(System.Int32))
            .Add("LWAst", GetType(System.Int32))
            .Add("LWAab", GetType(System.Int32))
            .Add("VK", GetType(System.Double))
            .Add("Vs", GetType(System.Double))
            .Add("VZU", GetType(System.Int32))
            .Add("VZUmin", GetType(System.Int32))
            .Add("VZUmax", GetType(System.Int32))
            .Add("F63str", GetType(System.Int32))
            .Add("F125str", GetType(System.Int32))
            .Add("F250str", GetType(System.Int32))
            .Add("F500str", GetType(System.Int32))
            .Add("F1000str", GetType(System.Int32))
            .Add("F2000str", GetType(System.Int32))
            .Add("F4000str", GetType(System.Int32))
            .Add("F8000str", GetType(System.Int32))
            .Add("F63ab", GetType(System.Int32))
            .Add("F125ab", GetType(System.Int32))
            .Add("F250ab", GetType(System.Int32))
            .Add("F500ab", GetType(System.Int32))
            .Add("F1000ab", GetType(System.Int32))
            .Add("F2000ab", GetType(System.Int32))
            .Add("F4000ab", GetType(System.Int32))
            .Add("F8000ab", GetType(System.Int32))
            .Add("LPst", GetType(System.Int32))
            .Add("LPab", GetType(System.Int32))
            .Add("PG", GetType(System.String))
            .Add("PRECIO", GetType(System.Double))
            .Add("MATERIAL", GetType(System.String))
            .Add("CONEXION", GetType(System.String))
            .Add("DS", GetType(System.String))
            .Add("MOTOR", GetType(System.String))
            .Add("ZSQ", GetType(System.String))
            .Add("CODIGO", GetType(System.String))
            .Add("TEXTO", GetType(System.String))
            .Add("DLLVERSION", GetType(System.String))
            .Add()
        End With
        dtModelos.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Returns a detached row: NewRow only shapes it by the table's schema, and unaVMPR and unaVMPQ
    ''' add it with Rows.Add only after all checks pass. Numeric fields start at 0, so skipped
    ''' sections read 0 rather than DBNull. For example, the AB data stays 0 when no radiated row
    ''' exists.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim miLinea As DataRow
        miLinea = dtModelos.NewRow
        miLinea("MODELO") = ""
        miLinea("D") = 0
        miLinea("B") = 0
        miLinea("H") = 0
        miLinea("AREA") = 0
        miLinea("VZU") = 0
        miLinea("VK") = 0
        miLinea("VK") = 0
        miLinea("Vs") = 0
        miLinea("VZUmin") = 0
        miLinea("VZUmax") = 0
        miLinea("AP") = 0
        miLinea("F63str") = 0
        miLinea("F125str") = 0
        miLinea("F250str") = 0
        miLinea("F500str") = 0
        miLinea("F1000str") = 0
        miLinea("F2000str") = 0
        miLinea("F4000str") = 0
        miLinea("F8000str") = 0
        miLinea("LWAst") = 0
        miLinea("F63ab") = 0
        miLinea("F125ab") = 0
        miLinea("F250ab") = 0
        miLinea("F500ab") = 0
        miLinea("F1000ab") = 0
        miLinea("F2000ab") = 0
        miLinea("F4000ab") = 0
        miLinea("F8000ab") = 0
        miLinea("LWAab") = 0
        miLinea("LPst") = 0
        miLinea("LPab") = 0
        'DATOS VARIOS
        miLinea("ZSQ") = miZsq
        miLinea("MATERIAL") = miMaterial
        miLinea("CONEXION") = miConexion
        miLinea("DS") = miDS
        miLinea("MOTOR") = miMotor
        miLinea("PRECIO") = 0
        miLinea("PG") = ""
        miLinea("CODIGO") = ""
        miLinea("TEXTO") = ""
        ' Version of the assembly containing this class. It is stored on each result row and
        ' carried into the object copy.
        miLinea("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
        Return miLinea
    End Function
    ''' <summary>
    ''' VK is converted to a string with a decimal point because brVk both pastes it into filter
    ''' expressions and parses it with the invariant culture. In a decimal-comma culture, 2,5
    ''' becomes 2.5.
    ''' </summary>
    Private Function ApMin(l As DataRow) As Integer
        Dim s1 As String = Replace(l("VK"), ",", ".")
        Return brVk(l, s1)
    End Function
    ''' <summary>
    ''' Gives the minimum AP for this VMPR diameter and VK from pNominal. It uses the APSTMIN of the
    ''' row with exactly this RS, or else APSTMIN interpolated as a whole number between the nearest
    ''' RS below and above. A missing bracket on either side gives 0.
    ''' </summary>
    Private Function brVk(l As DataRow, VK As String) As Integer
        Dim elModelo As String = l("MODELO")
        Dim NW As String = l("D")
        Dim linSU As DataRow, linIN As DataRow, r As Integer
        linSU = buscaVKps(l, VK, "just")
        If Not IsNothing(linSU) Then
            r = linSU("APSTMIN")
        Else
            linIN = buscaVKps(l, VK, "min")
            If IsNothing(linIN) Then
                r = 0
            Else
                linSU = buscaVKps(l, VK, "max")
                If IsNothing(linSU) Then
                    r = 0
                Else
                    ' The target is the VK string parsed back to Double; the RS values of the two
                    ' bracket rows are the abscissas. For example, VK 2.5 between RS 2 and 3 is
                    ' interpolated at 2.5.
                    r = calGen.interpolar(Double.Parse(VK, Globalization.CultureInfo.InvariantCulture), linIN("RS"), linSU("RS"), linIN("APSTMIN"), linSU("APSTMIN"), esEntero)
                End If
            End If
        End If
        Return r
    End Function
    ''' <summary>
    ''' Looks up pNominal.Tables(1) by MODELO, NW and RS. max takes the smallest RS at or above vk,
    ''' min takes the largest at or below, and any other seek value requires exact equality.
    ''' </summary>
    Private Function buscaVKps(ByVal linACT As DataRow, ByVal vk As String, Optional seek As String = "just") As DataRow
        Dim rr As DataRow
        Dim cond As String, ordn As String
        Select Case seek
            Case "max"
                ' D is written in quotes, so the filter reads, for example, NW ='250'.
                cond = $"MODELO ='{linACT("MODELO")}' AND NW ='{linACT("D")}' AND RS >={vk}"
                ordn = "RS ASC"
            Case "min"
                cond = $"MODELO ='{linACT("MODELO")}' AND NW ='{linACT("D")}' AND RS <={vk}"
                ordn = "RS DESC"
            Case Else
                cond = $"MODELO ='{linACT("MODELO")}' AND NW ='{linACT("D")}' AND RS ={vk}"
                ordn = ""
        End Select
        Dim linSU As DataRow() = pNominal.Tables(1).Select(cond, ordn)
        ' An exact search counts only when exactly one row matches, so two or more rows with equal
        ' RS make brVk fall back to bracketing. Bracket searches accept any non-empty result and
        ' take its first row.
        If seek = "just" And linSU.Length = 1 Or seek <> "just" And linSU.Length > 0 Then
            rr = linSU(0)
        Else
            rr = Nothing
        End If
        Return rr
    End Function
End Class
End Namespace
