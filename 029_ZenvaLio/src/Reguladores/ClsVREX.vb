' Builds result rows for one regulator model: candidate sizes are picked from a catalogue, and for
' each size the VZU and VK values, octave-band noise levels, pressure levels, a minimum-pressure
' check, an order code and a localized description are worked out. Callers first set the inputs
' through the write-only properties. They then call Iniciame to fill dtPatron from the catalogue,
' and then llenaModelos to compute every candidate. Each accepted row goes into dtModelos and, as
' an objVREX copy, into the list behind GetVREX, and Contador counts them. PresionMinima reports
' that some candidate failed the pressure check. The catalogue, noise, pressure and text tables
' are loaded once in the constructor.
Imports BELVOVIA.Calculators.Extensions
Imports ZenvaLio.Reguladores.Ruidos.DTOs
Imports System.Reflection
Imports ZenvaLio.Reguladores.kLP.Services

Namespace Reguladores
Public Class ClsVREX
    Implements IVREX
    Protected calGen As New calculo.clsGeneral
    Protected SLdata As New datos.clsDatosVREX
    ''' <summary>
    ''' Noise-to-pressure correction service, created in the constructor and used for the LPst
    ''' values.
    ''' </summary>
    Protected _klp As IkLPService

    ''' <summary>
    ''' dtPatron holds the catalogue sizes chosen by llenaPatron, and dtModelos holds the finished
    ''' result rows. Both keep the schemas given once by creaPatron and creaModelos.
    ''' </summary>
    Private dtPatron, dtModelos As DataTable
    Private _textos As New DataTable
    ''' <summary>
    ''' Only Tables(1) of reguladores and pNominal is read in this class. The ruido set is loaded in
    ''' the constructor but not read here.
    ''' </summary>
    Private reguladores As New DataSet
    Private ruido As New DataSet
    Private pNominal As New DataSet
    ''' <summary>
    ''' miConteo counts rows added to dtModelos since the last Iniciame.
    ''' </summary>
    Private miConteo, miTotal As Integer
    Private miMensaje As String
    Private _miRegula As Boolean = True
    Private miModelo As String
    Private miMotor As String = ""
    Private miMotorTexto As String = ""
    Private miModo, miConexion, miCompuerta As String
    Private miMaterial, miDS As String
    Private miNW, miNWX, miVzu, miVzuBis As Integer
    Private miVs, miVsBis As Double
    Private miAP As Double
    Private miLwaAB, miLwaST As Double
    ''' <summary>
    ''' Lower and upper VK values used to turn each size's area into VZUmin and VZUmax. The array
    ''' must hold at least two elements, because indexes 0 and 1 are read.
    ''' </summary>
    Private limVs() As Integer = {2, 12}
    Private _listVREX As List(Of objVREX)

    ''' <summary>
    ''' Accepted language codes. Any unknown code falls back to the first entry, and that is also
    ''' the starting language.
    ''' </summary>
    Protected lengList As New List(Of String) From {"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"}
    Private _lengua As String = lengList.First
    ''' <summary>
    ''' Set when any candidate's AP is below its computed minimum, and cleared only in Iniciame.
    ''' </summary>
    Protected psMin As Boolean = False
    Public Sub New()
        _klp = New kLPService()
        _listVREX = New List(Of objVREX)
        dtModelos = New DataTable
        dtPatron = New DataTable
        ' All catalogue data is read up front, so later searches only filter these in-memory
        ' tables.
        reguladores = SLdata.sacaModelos()
        ruido = SLdata.sacaRuido()
        pNominal = SLdata.sacaAPTmin()
        ' If the default language has no text rows, the English texts are loaded instead.
        ' sacaTextos is called twice on the normal path.
        _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
        ' The schemas must exist before Iniciame clears rows or Nuevalinea creates rows from
        ' dtModelos.
        creaPatron()
        creaModelos()
    End Sub
    Public WriteOnly Property Idioma As String Implements IVREX.Idioma
        Set(value As String)
            ' For example, "XX" is not in lengList, so _lengua becomes lengList.First. The texts
            ' then load exactly as in the constructor, with the same English fallback.
            _lengua = If(lengList.Contains(value), value, lengList.First)
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
        End Set
    End Property
    Public ReadOnly Property PresionMinima As Boolean Implements IVREX.PresionMinima
        Get
            Return psMin
        End Get
    End Property
    Public ReadOnly Property Mensaje As String Implements IVREX.Mensaje
        Get
            Return miMensaje
        End Get
    End Property
    Public ReadOnly Property Contador As Integer Implements IVREX.Contador
        Get
            Return miConteo
        End Get
    End Property
    Public ReadOnly Property Total As Integer Implements IVREX.Total
        Get
            Return miTotal
        End Get
    End Property
    ''' <summary>
    ''' Model name put into the llenaPatron filter, so it must be set before Iniciame.
    ''' </summary>
    Public WriteOnly Property Modelo As String Implements IVREX.Modelo
        Set(value As String)
            miModelo = value
        End Set
    End Property
    ''' <summary>
    ''' Motor, MotorTexto, DS, Material, Modo, Conexion and Compuerta are copied into each row by
    ''' Nuevalinea. They must be set before llenaModelos, and they feed into the code and the text.
    ''' </summary>
    Public WriteOnly Property Motor As String Implements IVREX.Motor
        Set(value As String)
            miMotor = value
        End Set
    End Property
    Public WriteOnly Property MotorTexto As String Implements IVREX.MotorTexto
        Set(value As String)
            miMotorTexto = value
        End Set
    End Property
    ''' <summary>
    ''' Besides being copied, DS decides which noise entry fills the "ab" columns: index 1 for "DS0"
    ''' and index 2 for anything else.
    ''' </summary>
    Public WriteOnly Property DS As String Implements IVREX.DS
        Set(value As String)
            miDS = value
        End Set
    End Property
    Public WriteOnly Property Material As String Implements IVREX.Material
        Set(value As String)
            miMaterial = value
        End Set
    End Property
    Public WriteOnly Property Modo As String Implements IVREX.Modo
        Set(value As String)
            miModo = value
        End Set
    End Property
    Public WriteOnly Property Conexion As String Implements IVREX.Conexion
        Set(value As String)
            miConexion = value
        End Set
    End Property
    Public WriteOnly Property Compuerta As String Implements IVREX.Compuerta
        Set(value As String)
            miCompuerta = value
        End Set
    End Property
    ''' <summary>
    ''' NWX is handed to calGen.xOper, whose result is used as the comparison operator between NW
    ''' and the size value in the llenaPatron filter.
    ''' </summary>
    Public WriteOnly Property NWX As Integer Implements IVREX.NWX
        Set(value As Integer)
            miNWX = value
        End Set
    End Property
    ''' <summary>
    ''' Size value for the llenaPatron filter. Zero drops the NW condition, so every size of the
    ''' model is taken.
    ''' </summary>
    Public WriteOnly Property NW As Integer Implements IVREX.NW
        Set(value As Integer)
            miNW = value
        End Set
    End Property
    ''' <summary>
    ''' A nonzero VZU is used as given. A zero VZU is derived per size from the area and VS, and a
    ''' zero VS is derived from the area and VZU.
    ''' </summary>
    Public WriteOnly Property VZU As Integer Implements IVREX.VZU
        Set(value As Integer)
            miVzu = value
        End Set
    End Property
    ''' <summary>
    ''' A nonzero VZUbis or VSbis switches llenaModelos to the two-point path, where these act as
    ''' the lower point and VZU/VS as the upper point.
    ''' </summary>
    Public WriteOnly Property VZUbis As Integer Implements IVREX.VZUbis
        Set(value As Integer)
            miVzuBis = value
        End Set
    End Property
    Public WriteOnly Property VS As Double Implements IVREX.VS
        Set(value As Double)
            miVs = value
        End Set
    End Property
    Public WriteOnly Property VSbis As Double Implements IVREX.VSbis
        Set(value As Double)
            miVsBis = value
        End Set
    End Property
    Public WriteOnly Property limitesVS As Integer() Implements IVREX.limitesVS
        Set(value As Integer())
            limVs = value
        End Set
    End Property
    ''' <summary>
    ''' Working pressure stored as AP in every row. The row is kept only if this reaches the minimum
    ''' found by ApMin.
    ''' </summary>
    Public WriteOnly Property AP As Double Implements IVREX.AP
        Set(value As Double)
            miAP = value
        End Set
    End Property
    Public WriteOnly Property LwaAB As Double Implements IVREX.LwaAB
        Set(value As Double)
            miLwaAB = value
        End Set
    End Property
    Public WriteOnly Property LwaST As Double Implements IVREX.LwaST
        Set(value As Double)
            miLwaST = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the live table, not a copy. The next Iniciame empties it.
    ''' </summary>
    Public Function getModelos() As DataTable Implements IVREX.getModelos
        Return dtModelos
    End Function
    ''' <summary>
    ''' The live list, kept the same length and order as dtModelos rows, and also cleared by
    ''' Iniciame.
    ''' </summary>
    Public ReadOnly Property GetVREX As List(Of objVREX) Implements IVREX.GetVREX
        Get
            Return _listVREX
        End Get
    End Property
    ''' <summary>
    ''' dtPatron, dtModelos, _listVREX, the counter and psMin start afresh here.
    ''' </summary>
    Public Sub Iniciame() Implements IVREX.Iniciame
        dtPatron.Rows.Clear()
        dtModelos.Rows.Clear()
        _listVREX.Clear()
        psMin = False
        ' llenaPatron reads miModelo, miNW and miNWX, so those setters must have run before this
        ' call.
        llenaPatron()
        miConteo = 0
    End Sub
    Private Sub creaPatron()
        ' Only these four columns exist, so ImportRow in llenaPatron keeps just these values from
        ' each catalogue row.
        With dtPatron
            .TableName = "PATRON"
            .Columns.Add("MODELO", GetType(String))
            .Columns.Add("NW", GetType(Integer))
            .Columns.Add("AREA", GetType(Double))
            .Columns.Add("LONGITUD", GetType(Integer))
            .AcceptChanges()
        End With
    End Sub
    Private Sub llenaPatron()
        ' For example, with model M, NW 250 and an operator of ">=" from xOper, the filter becomes
        ' "MODELO = 'M' AND NW >= 250".
        Dim cSql = String.Format("MODELO = '{0}'", miModelo)
        If miNW <> 0 Then
            cSql += String.Format(" AND NW {0} {1}", calGen.xOper(miNWX, False), miNW)
        End If
        ' The rows are imported, not referenced, so clearing dtPatron leaves the catalogue
        ' untouched.
        For Each lPat As DataRow In reguladores.Tables(1).Select(cSql)
            dtPatron.ImportRow(lPat)
        Next
    End Sub
    Public Sub llenaModelos() Implements IVREX.llenaModelos
        ' Each size is judged on its own. Sizes out of range or below the minimum pressure add no
        ' row, so Contador can be lower than the number of dtPatron rows.
        For Each lPat As DataRow In dtPatron.Rows
            If miVzuBis <> 0 Or miVsBis <> 0 Then
                ' The bis values are passed as the minimum point and the main values as the
                ' maximum point.
                Call UnaVREXbis(lPat, miVzuBis, miVzu, miVsBis, miVs)
            Else
                Call UnaVREX(lPat, miVzu, miVs)
            End If
        Next
    End Sub
    Private Sub UnaVREX(ByVal lPat As DataRow, ByVal esteVzu As Integer, ByVal esteVs As Double)
        ' The row takes the dtModelos schema but is not attached yet. It is added only after every
        ' check passes.
        Dim esteReg = Nuevalinea(dtModelos)
        esteReg("MODELO") = lPat("MODELO")
        esteReg("NW") = lPat("NW")
        esteReg("AREA") = lPat("AREA")
        esteReg("LONGITUD") = lPat("LONGITUD")
        esteReg("AP") = miAP
        ' The area is scaled by 1,000,000 before VVarea. The third argument, 0 or 1, is the only
        ' difference between deriving VZU from VK and deriving VK from VZU.
        If esteVzu = 0 Then
            esteReg("VZU") = calGen.VVarea(esteReg("AREA") * 1000000, esteVs, 0)
        Else
            esteReg("VZU") = esteVzu
        End If
        If esteVs = 0 Then
            esteReg("VK") = calGen.VVarea(esteReg("AREA") * 1000000, esteVzu, 1)
        Else
            esteReg("VK") = esteVs
        End If

        ' The limits come from limVs, which starts as 2 and 12, applied to the unrounded catalogue
        ' area.
        esteReg("VZUmin") = calGen.VVarea(esteReg("AREA") * 1000000, limVs(0), 0)
        esteReg("VZUmax") = calGen.VVarea(esteReg("AREA") * 1000000, limVs(1), 0)
        ' Rounding to three decimals happens after the limits are computed, so the noise call
        ' below gets the rounded area while VZU and the limits used the exact one.
        esteReg("AREA") = Math.Round(lPat("AREA"), 3)
        ' Both limits are inclusive. A VZU equal to VZUmin or VZUmax is accepted, and anything
        ' outside adds nothing and leaves psMin alone.
        If Not (esteReg("VZU") < esteReg("VZUmin") Or esteReg("VZU") > esteReg("VZUmax")) Then
            ' The diameter argument is NW minus 2. Index 0 of the returned list fills the "str"
            ' columns, so the list must hold three entries whenever DS is not "DS0".
            Dim esteRuido = calLWA("VRAR",
                                     esteReg("AREA"),
                                     esteReg("NW") - 2,
                                     esteReg("LONGITUD"),
                                     esteReg("VK"),
                                     esteReg("AP"))
            esteReg("F63str") = esteRuido(0).F63
            esteReg("F125str") = esteRuido(0).F125
            esteReg("F250str") = esteRuido(0).F250
            esteReg("F500str") = esteRuido(0).F500
            esteReg("F1000str") = esteRuido(0).F1000
            esteReg("F2000str") = esteRuido(0).F2000
            esteReg("F4000str") = esteRuido(0).F4000
            esteReg("F8000str") = esteRuido(0).F8000
            esteReg("LWAst") = esteRuido(0).Lwa
            If miDS <> "DS0" Then
                esteReg("F63ab") = esteRuido(2).F63
                esteReg("F125ab") = esteRuido(2).F125
                esteReg("F250ab") = esteRuido(2).F250
                esteReg("F500ab") = esteRuido(2).F500
                esteReg("F1000ab") = esteRuido(2).F1000
                esteReg("F2000ab") = esteRuido(2).F2000
                esteReg("F4000ab") = esteRuido(2).F4000
                esteReg("F8000ab") = esteRuido(2).F8000
                esteReg("LWAab") = esteRuido(2).Lwa
            Else
                esteReg("F63ab") = esteRuido(1).F63
                esteReg("F125ab") = esteRuido(1).F125
                esteReg("F250ab") = esteRuido(1).F250
                esteReg("F500ab") = esteRuido(1).F500
                esteReg("F1000ab") = esteRuido(1).F1000
                esteReg("F2000ab") = esteRuido(1).F2000
                esteReg("F4000ab") = esteRuido(1).F4000
                esteReg("F8000ab") = esteRuido(1).F8000
                esteReg("LWAab") = esteRuido(1).Lwa
            End If
            ' Both pressures come from the totals before these are floored. For example, LWAst 20
            ' with a correction of 10 gives LPst 10, raised to 15; LWAab 12 gives LPab 4, raised
            ' to 15, and LWAab itself then becomes 15.
            esteReg("LPst") = esteReg("LWAst") - _klp.kLPst(esteReg("NW"), esteReg("VK"))
            esteReg("LPab") = esteReg("LWAab") - 8
            esteReg("LPst") = If(esteReg("LPst") < 15, 15, esteReg("LPst"))
            esteReg("LPab") = If(esteReg("LPab") < 15, 15, esteReg("LPab"))
            ' The band helpers get the same floor value of 15 that is applied to the totals right
            ' after them.
            calGen.fijaSTR(esteReg, 15)
            esteReg("LWAst") = If(esteReg("LWAst") < 15, 15, esteReg("LWAst"))
            calGen.fijaAB(esteReg, 15)
            esteReg("LWAab") = If(esteReg("LWAab") < 15, 15, esteReg("LWAab"))
            ' Only rows that reach the minimum working pressure are completed and kept. A failure
            ' sets psMin, which only Iniciame resets, so it stays True for the rest of the search.
            If esteReg("AP") >= ApMin(esteReg) Then
                ' regulacion must run before creaCodigo and sacaTexto, since both read rVZUmin and
                ' rVZUmax.
                regulacion(esteReg)
                esteReg("CODIGO") = creaCodigo(esteReg)
                esteReg("TEXTO") = sacaTexto(esteReg)
                ' The object copy is taken before the row joins dtModelos. If the copy fails, the
                ' error is passed on and the row is neither added nor counted.
                Call RowToObject(esteReg)
                dtModelos.Rows.Add(esteReg)
                miConteo += 1
            Else
                psMin = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same steps as UnaVREX, but for two working points. The min arguments fill the _bis columns
    ''' and the max arguments fill the main columns, and the noise and pressure work is done once
    ''' for each point.
    ''' </summary>
    Private Sub UnaVREXbis(ByVal lPat As DataRow, ByVal minVzu As Integer, ByVal maxVzu As Integer, ByVal minVs As Double, ByVal maxVs As Double)
        Dim esteReg = Nuevalinea(dtModelos)
        esteReg("MODELO") = lPat("MODELO")
        esteReg("NW") = lPat("NW")
        esteReg("NW") = lPat("NW")
        esteReg("AREA") = lPat("AREA")
        esteReg("LONGITUD") = lPat("LONGITUD")
        esteReg("AP") = miAP
        'Bis
        If minVzu = 0 Then
            esteReg("VZU_bis") = calGen.VVarea(esteReg("AREA") * 1000000, minVs, 0)
        Else
            esteReg("VZU_bis") = minVzu
        End If
        'Su Vzu
        If maxVzu = 0 Then
            esteReg("VZU") = calGen.VVarea(esteReg("AREA") * 1000000, maxVs, 0)
        Else
            esteReg("VZU") = maxVzu
        End If
        'Bis
        If minVs = 0 Then
            esteReg("VK_bis") = calGen.VVarea(esteReg("AREA") * 1000000, minVzu, 1)
        Else
            esteReg("VK_bis") = minVs
        End If
        'Su Vs
        If maxVs = 0 Then
            esteReg("VK") = calGen.VVarea(esteReg("AREA") * 1000000, maxVzu, 1)
        Else
            esteReg("VK") = maxVs
        End If
        esteReg("VZUmin") = calGen.VVarea(esteReg("AREA") * 1000000, limVs(0), 0)
        esteReg("VZUmax") = calGen.VVarea(esteReg("AREA") * 1000000, limVs(1), 0)
        esteReg("AREA") = Math.Round(lPat("AREA"), 3)

        ' The range check uses the lower point against VZUmin and the upper point against VZUmax.
        ' For example, with limits 200 and 1200, a VZU_bis of 300 and a VZU of 900 pass.
        If Not (esteReg("VZU_bis") < esteReg("VZUmin") Or esteReg("VZU") > esteReg("VZUmax")) Then
            Dim esteRuido = calLWA("VRAR",
                                     esteReg("AREA"),
                                     esteReg("NW") - 2,
                                     esteReg("LONGITUD"),
                                     esteReg("VK"),
                                     esteReg("AP"))
            'ruidos de zu
            esteReg("F63str") = esteRuido(0).F63
            esteReg("F125str") = esteRuido(0).F125
            esteReg("F250str") = esteRuido(0).F250
            esteReg("F500str") = esteRuido(0).F500
            esteReg("F1000str") = esteRuido(0).F1000
            esteReg("F2000str") = esteRuido(0).F2000
            esteReg("F4000str") = esteRuido(0).F4000
            esteReg("F8000str") = esteRuido(0).F8000
            esteReg("LWAst") = esteRuido(0).Lwa
            If miDS <> "DS0" Then
                esteReg("F63ab") = esteRuido(2).F63
                esteReg("F125ab") = esteRuido(2).F125
                esteReg("F250ab") = esteRuido(2).F250
                esteReg("F500ab") = esteRuido(2).F500
                esteReg("F1000ab") = esteRuido(2).F1000
                esteReg("F2000ab") = esteRuido(2).F2000
                esteReg("F4000ab") = esteRuido(2).F4000
                esteReg("F8000ab") = esteRuido(2).F8000
                esteReg("LWAab") = esteRuido(2).Lwa
            Else
                esteReg("F63ab") = esteRuido(1).F63
                esteReg("F125ab") = esteRuido(1).F125
                esteReg("F250ab") = esteRuido(1).F250
                esteReg("F500ab") = esteRuido(1).F500
                esteReg("F1000ab") = esteRuido(1).F1000
                esteReg("F2000ab") = esteRuido(1).F2000
                esteReg("F4000ab") = esteRuido(1).F4000
                esteReg("F8000ab") = esteRuido(1).F8000
                esteReg("LWAab") = esteRuido(1).Lwa
            End If
            'calculo el ruido de zu_BIS
            Dim BisRuido = calLWA("VRAR",
                                     esteReg("AREA"),
                                     esteReg("NW") - 2,
                                     esteReg("LONGITUD"),
                                     esteReg("VK_BIS"),
                                     esteReg("AP"))
            'ruidos de zu
            esteReg("F63str_bis") = BisRuido(0).F63
            esteReg("F125str_bis") = BisRuido(0).F125
            esteReg("F250str_bis") = BisRuido(0).F250
            esteReg("F500str_bis") = BisRuido(0).F500
            esteReg("F1000str_bis") = BisRuido(0).F1000
            esteReg("F2000str_bis") = BisRuido(0).F2000
            esteReg("F4000str_bis") = BisRuido(0).F4000
            esteReg("F8000str_bis") = BisRuido(0).F8000
            esteReg("LWAst_bis") = BisRuido(0).Lwa
            If miDS <> "DS0" Then
                esteReg("F63ab_bis") = BisRuido(2).F63
                esteReg("F125ab_bis") = BisRuido(2).F125
                esteReg("F250ab_bis") = BisRuido(2).F250
                esteReg("F500ab_bis") = BisRuido(2).F500
                esteReg("F1000ab_bis") = BisRuido(2).F1000
                esteReg("F2000ab_bis") = BisRuido(2).F2000
                esteReg("F4000ab_bis") = BisRuido(2).F4000
                esteReg("F8000ab_bis") = BisRuido(2).F8000
                esteReg("LWAab_bis") = BisRuido(2).Lwa
            Else
                esteReg("F63ab_bis") = BisRuido(1).F63
                esteReg("F125ab_bis") = BisRuido(1).F125
                esteReg("F250ab_bis") = BisRuido(1).F250
                esteReg("F500ab_bis") = BisRuido(1).F500
                esteReg("F1000ab_bis") = BisRuido(1).F1000
                esteReg("F2000ab_bis") = BisRuido(1).F2000
                esteReg("F4000ab_bis") = BisRuido(1).F4000
                esteReg("F8000ab_bis") = BisRuido(1).F8000
                esteReg("LWAab_bis") = BisRuido(1).Lwa
            End If
            'presiones suyas
            esteReg("LPst") = esteReg("LWAst") - _klp.kLPst(esteReg("NW"), esteReg("VK"))
            esteReg("LPab") = esteReg("LWAab") - 8
            'presiones con BIS
            esteReg("LPst_bis") = esteReg("LWAst_bis") - _klp.kLPst(esteReg("NW"), esteReg("VK_bis"))
            esteReg("LPab_bis") = esteReg("LWAab_bis") - 8

            esteReg("LPst") = If(esteReg("LPst") < 15, 15, esteReg("LPst"))
            esteReg("LPab") = If(esteReg("LPab") < 15, 15, esteReg("LPab"))

            esteReg("LPst_bis") = If(esteReg("LPst_bis") < 15, 15, esteReg("LPst_bis"))
            esteReg("LPab_bis") = If(esteReg("LPab_bis") < 15, 15, esteReg("LPab_bis"))

            ' Unlike UnaVREX, the floors here go through fijarGen with a group name, one call for
            ' each of the four column groups.
            calGen.fijarGen(esteReg, "STR", 15)
            esteReg("LWAst") = If(esteReg("LWAst") < 15, 15, esteReg("LWAst"))
            calGen.fijarGen(esteReg, "STR_bis", 15)
            esteReg("LWAst_bis") = If(esteReg("LWAst_bis") < 15, 15, esteReg("LWAst_bis"))

            calGen.fijarGen(esteReg, "AB", 15)
            esteReg("LWAab") = If(esteReg("LWAab") < 15, 15, esteReg("LWAab"))
            calGen.fijarGen(esteReg, "AB_BIS", 15)
            esteReg("LWAab_bis") = If(esteReg("LWAab_bis") < 15, 15, esteReg("LWAab_bis"))
            ' Only the main VK is checked against the minimum pressure. ApMin is called without
            ' its bis flag.
            If esteReg("AP") >= ApMin(esteReg) Then
                regulacion(esteReg)
                esteReg("CODIGO") = creaCodigo(esteReg)
                esteReg("TEXTO") = sacaTexto(esteReg)
                Call RowToObject(esteReg)
                dtModelos.Rows.Add(esteReg)
                miConteo += 1
            Else
                psMin = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' A new noise service is built on every call, so no noise state carries over between sizes.
    ''' The result list is read only after Lw has run.
    ''' </summary>
    Public Function calLWA(ByVal modelo As String,
                          ByVal area As Double,
                          ByVal d As Double,
                          ByVal l As Double,
                          ByVal v As Double,
                          ByVal Apt As Integer) As List(Of LwaDTO)
        Dim misRuidos = New RuidosService() With {.Modelo = modelo,
            .Area = area,
            .Diametro = d,
            .Longitud = l,
            .Vs = v,
            .Apt = Apt}
        DirectCast(misRuidos, IRuidosService).Lw()
        Return DirectCast(misRuidos, IRuidosService).Lws
    End Function

    ''' <summary>
    ''' The VK text has commas replaced by dots, so that it can be placed into DataTable filter
    ''' expressions where the decimal separator is a dot.
    ''' </summary>
    Private Function ApMin(ByVal l As DataRow, Optional ByVal bis As Boolean = False) As Integer
        Dim cVk = If(bis, Replace(l("VK_BIS"), ",", "."), Replace(l("VK"), ",", "."))
        Return brVk(l, cVk)
    End Function
    ''' <summary>
    ''' The minimum is found in the pressure table. A single exact VK match wins. Otherwise the
    ''' minimum is interpolated between the nearest rows below and above. If either side has no row,
    ''' the result is 0, which any AP of 0 or more passes.
    ''' </summary>
    Private Function brVk(ByVal l As DataRow,
                         ByVal VK As String) As Integer
        Dim esteMin As Integer
        Dim cModelo As String = l("MODELO")
        Dim cNW As String = l("NW")
        'bisca un valor VK exacto 
        Dim linVkjust = buscaVKps(l, VK)
        If Not IsNothing(linVkjust) Then
            esteMin = linVkjust("APTMIN")
        Else
            'si no existe, buscamos un Minimo y  un Máximo
            Dim linVkMin = buscaVKps(l, VK, "min")
            If IsNothing(linVkMin) Then
                esteMin = 0
            Else
                Dim linVkMax = buscaVKps(l, VK, "max")
                If IsNothing(linVkMax) Then
                    esteMin = 0
                Else
                    ' The dot-decimal text is read back with Double.Parse using the invariant
                    ' culture.
                    esteMin = calGen.interpolar(Double.Parse(VK, Globalization.CultureInfo.InvariantCulture),
                                               linVkMin("VK"),
                                               linVkMax("VK"),
                                               CDbl(linVkMin("APTMIN")),
                                               CDbl(linVkMax("APTMIN")), 0)
                End If
            End If
        End If
        Return esteMin
    End Function
    ''' <summary>
    ''' In "min" mode the rows are sorted descending, so the first one has the largest VK at or
    ''' below the target. In "max" mode they are sorted ascending, so the first one has the smallest
    ''' VK at or above it.
    ''' </summary>
    Private Function buscaVKps(ByVal linACT As DataRow,
                              ByVal vk As String, Optional ByVal seek As String = "just") As DataRow
        Dim cFiltro As String
        Dim cSort As String
        Dim lineas As DataRow()
        Select Case seek
            Case "max"
                cFiltro = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK >={2}", linACT("MODELO"), linACT("NW"), vk)
                cSort = "VK ASC"
            Case "min"
                cFiltro = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK <={2}", linACT("MODELO"), linACT("NW"), vk)
                cSort = "VK DESC"
            Case Else
                cFiltro = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK ={2}", linACT("MODELO"), linACT("NW"), vk)
                cSort = ""
        End Select
        lineas = pNominal.Tables(1).Select(cFiltro, cSort)
        ' An exact search needs exactly one match. Two rows with the same VK return Nothing, which
        ' sends brVk on to the min/max bracketing.
        If (seek = "just" And lineas.Length = 1) Or (seek <> "just" And lineas.Length > 0) Then
            Return lineas(0)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Returns the VZU range that the model can cover: VsMin is applied to the smallest catalogue
    ''' area and VsMax to the largest, both with the same optional size filter.
    ''' </summary>
    Public Function SacaVzuVREX(ByVal Modelo As String, ByVal VsMin As Double, ByVal VsMax As Double, ByVal d As Integer, Optional ByVal cd As String = "") As Integer() Implements IVREX.SacaVzuVREX
        Try
            Dim limitesVzu(1) As Integer
            ' The operator always gets "=" appended unless it already is "=": "" becomes "=", ">"
            ' becomes ">=" and "<" becomes "<=". For example, d 250 with ">" filters "NW >=250",
            ' and d 0 leaves size out of the filter.
            If cd <> "=" Then cd = cd & "="
            Dim cFiltro = String.Format("MODELO ='{0}' {1}", Modelo, If(d <> 0, String.Format(" AND NW {0}{1}", cd, d), ""))
            ' With no matching rows, Compute returns DBNull and the conversion to Double throws.
            ' The catch below then returns Nothing, so callers must check for it.
            Dim area1 As Double = reguladores.Tables(1).Compute("min(AREA)", cFiltro)
            Dim area2 As Double = reguladores.Tables(1).Compute("max(AREA)", cFiltro)
            limitesVzu(0) = calGen.VVarea(area1 * 1000000, VsMin, 0)
            limitesVzu(1) = calGen.VVarea(area2 * 1000000, VsMax, 0)
            Return limitesVzu
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' With no bis point, the range runs from VZU up to the size's VZUmax. With a bis point, it
    ''' runs from VZU_bis to VZU. The nominal value is always VZUmax.
    ''' </summary>
    Private Sub regulacion(ByVal l As DataRow)
        'para tipo de regulacion de 3 disponibles
        If l("VZU_bis") = 0 Then
            l("rVZUmin") = l("VZU")
            l("rVZUmax") = l("VZUmax")
        Else
            l("rVZUmin") = l("VZU_bis")
            l("rVZUmax") = l("VZU")
        End If
        l("rVZUnom") = l("VZUmax")
        ' For example, VZU_bis 300, VZU 600 and VZUmax 900 give rTPmin = round(30000/900) = 33 and
        ' rTPmax = round(60000/900) = 67.
        l("rTPmin") = tpRel(l("rVZUmin"), l("rVZUnom"))
        l("rTPmax") = tpRel(l("rVZUmax"), l("rVZUnom"))
    End Sub
    ''' <summary>
    ''' The / operator divides in floating point, so 455 against 900 gives 50.56, rounded to 51. A
    ''' zero Qnenn gives a non-finite quotient, and the conversion to Integer then throws.
    ''' </summary>
    Private Function tpRel(ByVal Vzu As Integer, ByVal Qnenn As Integer) As Integer
        Return Math.Round((Vzu * 100) / Qnenn, 0)
    End Function
    Public Function creaCodigo(ByVal l As DataRow) As String Implements IVREX.creaCodigo
        ' The ten fields are joined with hyphens. The range values are left-padded with zeros to
        ' four characters, so 450 becomes "0450", while 12000 stays whole because PadLeft never
        ' shortens text.
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}",
                             l("MODELO"), l("NW"), l("MATERIAL"), l("MOTOR"), l("MODO"), l("rVZUmin").ToString.Trim.PadLeft(4, "0"), l("rVZUmax").ToString.Trim.PadLeft(4, "0"), l("CONEXION"), l("DS"), l("COMPUERTA"))
    End Function
    ''' <summary>
    ''' Each part is looked up in the current language texts, using the row's own value as the
    ''' option key. Parts are joined with " | ", and the last part has no separator after it.
    ''' </summary>
    Public Function sacaTexto(ByVal l As DataRow) As String Implements IVREX.sacaTexto
        Dim cTxt As String = String.Empty
        cTxt = ""
        cTxt += String.Format("{0}{1}", busTexto("VREX", "--"), " | ")
        cTxt += String.Format("{0}{1}", busTexto("NW", l("NW")), " | ")
        cTxt += String.Format("{0}{1}", busTexto("MATERIAL", l("MATERIAL")), " | ")
        cTxt += String.Format("{0}{1}", busTexto("ACTUADOR", l("MOTOR")), " | ")
        cTxt += String.Format("{0}{1}", busTexto("MODO", l("MODO")), " | ")
        ' The REGULACION text must exist exactly once for the current language, since it is used
        ' directly to swap its [V] placeholder for the range, for example "300 - 600".
        cTxt += String.Format("{0}{1}", busTexto("REGULACION", "--").Replace("[V]", String.Format("{0} - {1}", l("rVZUmin"), l("rVZUmax"))), " | ")
        cTxt += String.Format("{0}{1}", busTexto("CONEXION", l("CONEXION")), " | ")
        cTxt += String.Format("{0}{1}", busTexto("DS", l("DS")), " | ")
        cTxt += String.Format("{0}", busTexto("COMPUERTA", l("COMPUERTA")))

        Return cTxt
    End Function
    ''' <summary>
    ''' More than one match counts as not found, the same as no match. In the other segments,
    ''' String.Format renders that Nothing as an empty string.
    ''' </summary>
    Private Function busTexto(ByVal var As String, Optional ByVal opc As String = "--") As String
        Dim eText = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
        If eText.Length = 1 Then
            Return eText(0).Item("texto")
        Else
            Return Nothing
        End If

    End Function
    Private Sub creaModelos()
        ' The _bis columns are filled only on the two-point path and stay 0 from Nuevalinea
        ' otherwise. PRECIO and PG keep their defaults in this class.
        With dtModelos
            .TableName = "REGULADORES"
            .Columns.Add("MODELO", GetType(String))
            .Columns.Add("NW", GetType(Integer))
            .Columns.Add("AREA", GetType(Double))
            .Columns.Add("LONGITUD", GetType(Integer))
            .Columns.Add("VZU", GetType(Integer))
            .Columns.Add("VZU_bis", GetType(Integer))
            .Columns.Add("AP", GetType(Integer))
            .Columns.Add("VK", GetType(Double))
            .Columns.Add("VK_bis", GetType(Double))
            .Columns.Add("VZUmin", GetType(Integer))
            .Columns.Add("VZUmax", GetType(Integer))
            .Columns.Add("F63str", GetType(Integer))
            .Columns.Add("F125str", GetType(Integer))
            .Columns.Add("F250str", GetType(Integer))
            .Columns.Add("F500str", GetType(Integer))
            .Columns.Add("F1000str", GetType(Integer))
            .Columns.Add("F2000str", GetType(Integer))
            .Columns.Add("F4000str", GetType(Integer))
            .Columns.Add("F8000str", GetType(Integer))
            .Columns.Add("LWAst", GetType(Integer))
            .Columns.Add("F63str_bis", GetType(Integer))
            .Columns.Add("F125str_bis", GetType(Integer))
            .Columns.Add("F250str_bis", GetType(Integer))
            .Columns.Add("F500str_bis", GetType(Integer))
            .Columns.Add("F1000str_bis", GetType(Integer))
            .Columns.Add("F2000str_bis", GetType(Integer))
            .Columns.Add("F4000str_bis", GetType(Integer))
            .Columns.Add("F8000str_bis", GetType(Integer))
            .Columns.Add("LWAst_bis", GetType(Integer))
            .Columns.Add("F63ab", GetType(Integer))
            .Columns.Add("F125ab", GetType(Integer))
            .Columns.Add("F250ab", GetType(Integer))
            .Columns.Add("F500ab", GetType(Integer))
            .Columns.Add("F1000ab", GetType(Integer))
            .Columns.Add("F2000ab", GetType(Integer))
            .Columns.Add("F4000ab", GetType(Integer))
            .Columns.Add("F8000ab", GetType(Integer))
            .Columns.Add("LWAab", GetType(Integer))
            .Columns.Add("F63ab_bis", GetType(Integer))
            .Columns.Add("F125ab_bis", GetType(Integer))
            .Columns.Add("F250ab_bis", GetType(Integer))
            .Columns.Add("F500ab_bis", GetType(Integer))
            .Columns.Add("F1000ab_bis", GetType(Integer))
            .Columns.Add("F2000ab_bis", GetType(Integer))
            .Columns.Add("F4000ab_bis", GetType(Integer))
            .Columns.Add("F8000ab_bis", GetType(Integer))
            .Columns.Add("LWAab_bis", GetType(Integer))
            .Columns.Add("LPst", GetType(Integer))
            .Columns.Add("LPst_bis", GetType(Integer))
            .Columns.Add("LPab", GetType(Integer))
            .Columns.Add("LPab_bis", GetType(Integer))
            .Columns.Add("CODIGO", GetType(String)) ' codigo para inforot
            .Columns.Add("TEXTO", GetType(String))
            .Columns.Add("PRECIO", GetType(Double))
            .Columns.Add("PG", GetType(String))
            .Columns.Add("DLLVERSION", GetType(String))
            'estas contempladas solo para los materiales
            .Columns.Add("MATERIAL", GetType(String))
            .Columns.Add("DS", GetType(String))
            .Columns.Add("MODO", GetType(String))
            .Columns.Add("CONEXION", GetType(String))
            .Columns.Add("COMPUERTA", GetType(String))
            .Columns.Add("MOTOR", GetType(String))
            .Columns.Add("MOTORTEXTO", GetType(String))
            .Columns.Add("rVZUnom", GetType(Integer))
            .Columns.Add("rVZUmin", GetType(Integer))
            .Columns.Add("rVZUmax", GetType(Integer))
            .Columns.Add("rTPmin", GetType(Integer))
            .Columns.Add("rTPmax", GetType(Integer))
            .AcceptChanges()
        End With
    End Sub
    ''' <summary>
    ''' Every numeric column starts at 0, so single-point rows and rejected parts still convert
    ''' cleanly in RowToObject. The context fields are copied from the setters as they stand at the
    ''' moment the row is created.
    ''' </summary>
    Private Function Nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim nRow As DataRow
        nRow = dtModelos.NewRow
        nRow("MODELO") = ""
        nRow("NW") = 0
        nRow("AREA") = 0
        nRow("LONGITUD") = 0
        nRow("VZU") = 0
        nRow("VZU_bis") = 0
        nRow("VZUmin") = 0
        nRow("VZUmax") = 0
        nRow("VK") = 0
        nRow("VK_bis") = 0
        nRow("AP") = 0
        nRow("F63str") = 0
        nRow("F125str") = 0
        nRow("F250str") = 0
        nRow("F500str") = 0
        nRow("F1000str") = 0
        nRow("F2000str") = 0
        nRow("F4000str") = 0
        nRow("F8000str") = 0
        nRow("LWAst") = 0
        nRow("F63str_bis") = 0
        nRow("F125str_bis") = 0
        nRow("F250str_bis") = 0
        nRow("F500str_bis") = 0
        nRow("F1000str_bis") = 0
        nRow("F2000str_bis") = 0
        nRow("F4000str_bis") = 0
        nRow("F8000str_bis") = 0
        nRow("LWAst_bis") = 0
        nRow("F63ab") = 0
        nRow("F125ab") = 0
        nRow("F250ab") = 0
        nRow("F500ab") = 0
        nRow("F1000ab") = 0
        nRow("F2000ab") = 0
        nRow("F4000ab") = 0
        nRow("F8000ab") = 0
        nRow("LWAab") = 0
        nRow("F63ab_bis") = 0
        nRow("F125ab_bis") = 0
        nRow("F250ab_bis") = 0
        nRow("F500ab_bis") = 0
        nRow("F1000ab_bis") = 0
        nRow("F2000ab_bis") = 0
        nRow("F4000ab_bis") = 0
        nRow("F8000ab_bis") = 0
        nRow("LWAab_bis") = 0
        nRow("LPst") = 0
        nRow("LPst_bis") = 0
        nRow("LPab") = 0
        nRow("LPab_bis") = 0
        nRow("PRECIO") = 0
        nRow("PG") = ""
        nRow("CODIGO") = "" ' codigo para inforot
        nRow("TEXTO") = ""
        'estas contempladas solo para los materiales
        nRow("MATERIAL") = miMaterial
        nRow("DS") = miDS
        nRow("MODO") = miModo
        nRow("CONEXION") = miConexion
        nRow("COMPUERTA") = miCompuerta
        nRow("MOTOR") = miMotor
        nRow("MOTORTEXTO") = miMotorTexto
        nRow("rVZUnom") = 0
        nRow("rVZUmin") = 0
        nRow("rVZUmax") = 0
        nRow("rTPmin") = 0
        nRow("rTPmax") = 0
        ' Each row records the version of the assembly that holds this class.
        nRow("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString()
        Return nRow
    End Function
    ''' <summary>
    ''' Any failure here is passed on before the caller adds the row, so GetVREX and dtModelos
    ''' keep the same length.
    ''' </summary>
    Private Sub RowToObject(ByVal l As DataRow)
        Try
            Dim nVREX = New objVREX
            nVREX.MODELO = l("MODELO")
            ' NW is the only field given a DBNull fallback. Every other column relies on the zero
            ' or string defaults from Nuevalinea.
            nVREX.NW = If(IsDBNull(l("NW")), 0, l("NW"))
            nVREX.AREA = l("AREA")
            nVREX.LONGITUD = l("LONGITUD")
            nVREX.VZU = l("VZU")
            nVREX.VZU_bis = l("VZU_bis")
            nVREX.AP = l("AP")
            nVREX.VK = l("VK")
            nVREX.VK_bis = l("VK_bis")
            nVREX.VZUmin = l("VZUmin")
            nVREX.VZUmax = l("VZUmax")
            nVREX.F63str = l("F63str")
            nVREX.F125str = l("F125str")
            nVREX.F250str = l("F250str")
            nVREX.F500str = l("F500str")
            nVREX.F1000str = l("F1000str")
            nVREX.F2000str = l("F2000str")
            nVREX.F4000str = l("F4000str")
            nVREX.F8000str = l("F8000str")
            nVREX.LWAst = l("LWAst")
            nVREX.F63str_bis = l("F63str_bis")
            nVREX.F125str_bis = l("F125str_bis")
            nVREX.F250str_bis = l("F250str_bis")
            nVREX.F500str_bis = l("F500str_bis")
            nVREX.F1000str_bis = l("F1000str_bis")
            nVREX.F2000str_bis = l("F2000str_bis")
            nVREX.F4000str_bis = l("F4000str_bis")
            nVREX.F8000str_bis = l("F8000str_bis")
            nVREX.LWAst_bis = l("LWAst_bis")
            nVREX.F63ab = l("F63ab")
            nVREX.F125ab = l("F125ab")
            nVREX.F250ab = l("F250ab")
            nVREX.F500ab = l("F500ab")
            nVREX.F1000ab = l("F1000ab")
            nVREX.F2000ab = l("F2000ab")
            nVREX.F4000ab = l("F4000ab")
            nVREX.F8000ab = l("F8000ab")
            nVREX.LWAab = l("LWAab")
            nVREX.F63ab_bis = l("F63ab_bis")
            nVREX.F125ab_bis = l("F125ab_bis")
            nVREX.F250ab_bis = l("F250ab_bis")
            nVREX.F500ab_bis = l("F500ab_bis")
            nVREX.F1000ab_bis = l("F1000ab_bis")
            nVREX.F2000ab_bis = l("F2000ab_bis")
            nVREX.F4000ab_bis = l("F4000ab_bis")
            nVREX.F8000ab_bis = l("F8000ab_bis")
            nVREX.LWAab_bis = l("LWAab_bis")
            nVREX.LPst = l("LPst")
            nVREX.LPab = l("LPab")
            nVREX.LPst_bis = l("LPst_bis")
            nVREX.LPab_bis = l("LPab_bis")
            nVREX.CODIGO = l("CODIGO")
            nVREX.TEXTO = l("TEXTO")
            nVREX.PRECIO = l("PRECIO")
            nVREX.PG = l("PG")
            nVREX.DLLVERSION = l("DLLVERSION")
            nVREX.CONEXION = l("CONEXION")
            nVREX.MATERIAL = l("MATERIAL")
            nVREX.DS = l("DS")
            nVREX.MODO = l("MODO")
            nVREX.COMPUERTA = l("COMPUERTA")
            nVREX.MOTOR = l("MOTOR")
            nVREX.MOTORTEXTO = l("MOTORTEXTO")
            nVREX.rVZUnom = l("rVZUnom")
            nVREX.rVZUmin = l("rVZUmin")
            nVREX.rVZUmax = l("rVZUmax")
            nVREX.rTPmin = l("rTPmin")
            nVREX.rTPmax = l("rTPmax")
            ' Added last, so a failed conversion on any field leaves the list unchanged.
            _listVREX.Add(nVREX)
        Catch ex As Exception
            Throw

        End Try
    End Sub

End Class
End Namespace
