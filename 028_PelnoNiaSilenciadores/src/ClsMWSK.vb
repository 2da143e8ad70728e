''' <summary>
''' Splitter silencer calculator behind frmMWSK (types MWS and MWK, executions OB, MB, LL, LB).
''' ClsMAKS does the selection and the acoustics from the attenuation and flow-noise tables; this
''' class takes the inputs in the form of iClsMWSK, marks each row with its execution and hands
''' the results on as MWSKDto.
''' </summary>
Public Class ClsMWSK
    Inherits ClsMAKS
    Implements iClsMWSK

    ''' <summary>
    ''' Last execution passed to Modelo; rows take the execution from the MODELO column default, not
    ''' from this field.
    ''' </summary>
    Private miEjecucion As String
    ''' <summary>
    ''' miAero is read again in GetMWSK, where it sets AERO on every DTO.
    ''' </summary>
    Private miCelda100, miCelda200, miAero As Boolean
    ''' <summary>
    ''' miSalto drives aplicaSalto, which does nothing while it is 0 or less.
    ''' </summary>
    Private miSalto, miS, miLimCeldas As Integer
    ''' <summary>
    ''' Nothing is sent on as "" in the ORIGEN of each DTO.
    ''' </summary>
    Private miOrigen As String
    Private _Barniz As String
    Private _NBScode As String

    Public Sub New()
        MyBase.New()
        ' Rows are created by ClsMAKS; the execution, the aero cells, the lacquer and the frame
        ' reach each one as the column defaults.
        For Each columna In {"MODELO", "AERO", "BARNIZ", "MARCO"}
            ' MyBase.New has already built the base table, so these columns join it afterwards; a
            ' DefaultValue set later reaches only rows created after the change.
            MyBase.getModelos.Columns.Add(columna, GetType(String)).DefaultValue = ""
        Next
    End Sub

    ''' <summary>
    ''' The type (MWS, MWK) selects the attenuation rows and the texts; the execution is written to
    ''' every row calculated after it is set, so one run can hold several executions.
    ''' </summary>
    Public WriteOnly Property Tipo As String Implements iClsMWSK.Tipo
        Set(value As String)
            ' ClsMAKS names the type Modelo; since that name is shadowed here for the execution,
            ' the type goes to MyBase.Modelo.
            MyBase.Modelo = value
        End Set
    End Property
    ''' <summary>
    ''' Shadows hides the base Modelo only for callers typed as ClsMWSK or iClsMWSK; a caller
    ''' holding a ClsMAKS reference sets the type instead.
    ''' </summary>
    Public Shadows WriteOnly Property Modelo As String Implements iClsMWSK.Modelo
        Set(value As String)
            miEjecucion = value
            ' Rows already in the table keep their execution; only rows made later take the new
            ' value, so setting OB, filling, setting MB and filling again gives OB rows then MB
            ' rows.
            MyBase.getModelos.Columns("MODELO").DefaultValue = value
        End Set
    End Property
    Public WriteOnly Property Corta As Boolean Implements iClsMWSK.Corta
        Set(value As Boolean)
            ' Handed on as 1 for True and 0 for False.
            MyBase.corta = If(value, 1, 0)
        End Set
    End Property
    Public WriteOnly Property Celda100 As Boolean Implements iClsMWSK.Celda100
        Set(value As Boolean)
            miCelda100 = value
        End Set
    End Property
    Public WriteOnly Property Celda200 As Boolean Implements iClsMWSK.Celda200
        Set(value As Boolean)
            miCelda200 = value
        End Set
    End Property
    Public WriteOnly Property CeldaAero As Boolean Implements iClsMWSK.CeldaAero
        Set(value As Boolean)
            miAero = value
            ' The column default only marks rows created later; GetMWSK writes AERO from miAero
            ' instead, so in the DTOs the last setting applies to every row.
            MyBase.getModelos.Columns("AERO").DefaultValue = If(value, "A", "")
        End Set
    End Property
    Public WriteOnly Property salto As Integer Implements iClsMWSK.salto
        Set(value As Integer)
            miSalto = value
        End Set
    End Property
    Public WriteOnly Property S As Integer Implements iClsMWSK.S
        Set(value As Integer)
            miS = value
        End Set
    End Property
    Public WriteOnly Property LIMCELDAS As Integer Implements iClsMWSK.LIMCELDAS
        Set(value As Integer)
            miLimCeldas = value
        End Set
    End Property
    Public WriteOnly Property Origen As String Implements iClsMWSK.Origen
        Set(value As String)
            miOrigen = value
        End Set
    End Property
    Public Property Barniz As String Implements iClsMWSK.Barniz
        Get
            Return _Barniz
        End Get
        Set(value As String)
            _Barniz = value
            ' A Nothing value becomes "" in the column default but stays Nothing in _Barniz, which
            ' GetMWSK copies into every DTO.
            MyBase.getModelos.Columns("BARNIZ").DefaultValue = If(value, "")
        End Set
    End Property
    ''' <summary>
    ''' The frame of MWS takes the place of the flange profile of MAS.
    ''' </summary>
    Public Property Marco As String Implements iClsMWSK.Marco
        Get
            Return Perfil
        End Get
        Set(value As String)
            Perfil = value
            ' Both the base Perfil and the MARCO default change; GetMWSK fills MARCO from the
            ' row's PERFIL column.
            MyBase.getModelos.Columns("MARCO").DefaultValue = If(value, "")
        End Set
    End Property
    Public Property NBScode As String Implements iClsMWSK.NBScode
        Get
            Return _NBScode
        End Get
        Set(value As String)
            _NBScode = value
        End Set
    End Property
    ''' <summary>
    ''' Returns MyBase.lLim whatever nbs is, so True and False give the same lower, upper pair.
    ''' </summary>
    Public Shadows ReadOnly Property lLim(nbs As Boolean) As Integer() Implements iClsMWSK.lLim
        Get
            Return MyBase.lLim
        End Get
    End Property
    ''' <summary>
    ''' The length list of the form: "0" (any length) and the lengths of lLim in steps of 300.
    ''' </summary>
    Public Function getMedidas(nbs As Boolean) As String() Implements iClsMWSK.getMedidas
        Dim medidas As New List(Of String) From {"0"}
        ' With lLim 600 to 1500 the list is "0", "600", "900", "1200", "1500"; an upper bound off
        ' the step, such as 1600, still stops at 1500, and a lower bound above the upper adds
        ' nothing after "0".
        For largo As Integer = lLim(nbs)(0) To lLim(nbs)(1) Step 300
            medidas.Add(largo.ToString)
        Next
        Return medidas.ToArray
    End Function
    Public ReadOnly Property GetMWSK As List(Of DTOs.MWSKDto) Implements iClsMWSK.GetMWSK
        Get
            Dim lista As New List(Of DTOs.MWSKDto)
            ' Runs over the rows left after aplicaSalto, in table order; a column missing from the
            ' base table makes the indexer throw and no list is returned.
            For Each l As DataRow In MyBase.getModelos.Rows
                ' MODELO and MARCO come from each row, while AERO, BARNIZ and ORIGEN come from the
                ' current fields, so rows calculated under different settings all show the latest
                ' one.
                lista.Add(New DTOs.MWSKDto With {
                    .TIPO = l("TIPO"), .MODELO = l("MODELO"), .TAMCELDA = l("TAMCELDA"), .BASE = l("BASE"), .NUMCELDAS = l("NUMCELDAS"),
                    .ESPACIO = l("ESPACIO"), .ALTURA = l("ALTURA"), .LONGITUD = l("LONGITUD"), .AERO = If(miAero, "A", ""),
                    .APT = l("APT"), .LWA = l("LWA"), .VC = l("VC"), .VS = l("VS"), .VZU = l("VZU"), .DBA = l("DBA"),
                    .F63 = l("F63"), .F125 = l("F125"), .F250 = l("F250"), .F500 = l("F500"),
                    .F1000 = l("F1000"), .F2000 = l("F2000"), .F4000 = l("F4000"), .F8000 = l("F8000"),
                    .F63str = l("F63str"), .F125str = l("F125str"), .F250str = l("F250str"), .F500str = l("F500str"), .F1000str = l("F1000str"),
                    .F2000str = l("F2000str"), .F4000str = l("F4000str"), .F8000str = l("F8000str"), .DBstr = l("DbStr"), .DBAstr = l("DbaStr"),
                    .PESO = l("PESO"), .PRECIO = l("PRECIO"), .PG = l("PG"), .ORIGEN = If(miOrigen, ""),
                    .DBApo = l("DBApo"), .MATERIAL = l("MATERIAL"), .BARNIZ = _Barniz, .MARCO = l("PERFIL"),
                    .CODIGO = l("CODIGO"), .TEXTO = l("TEXTO"), .DC_TEXTO = l("DC_TEXTO"), .DLLVERSION = l("DLLVERSION")})
            Next
            Return lista
        End Get
    End Property
    ''' <summary>
    ''' Private, so this table is reached through iClsMWSK.getModelos or MyBase.getModelos; both
    ''' give the same live table.
    ''' </summary>
    Private ReadOnly Property getModelosMWSK As DataTable Implements iClsMWSK.getModelos
        Get
            Return MyBase.getModelos
        End Get
    End Property
    ''' <summary>
    ''' After ClsMAKS fills the rows, aplicaSalto trims them, so the width step holds for this
    ''' overload and for the count overload below.
    ''' </summary>
    Public Overloads Sub llenaModelos(Optional ByRef elFormulario As Object = Nothing) Implements iClsMWSK.llenaModelos
        MyBase.llenaModelos(elFormulario)
        aplicaSalto()
    End Sub
    ''' <summary>
    ''' Implements the count overload of iClsMWSK.llenaModelos; like the form overload, it applies
    ''' the step after the base fill.
    ''' </summary>
    Private Sub llenaModelosMWSK(cuantos As Integer) Implements iClsMWSK.llenaModelos
        MyBase.llenaModelos(cuantos)
        aplicaSalto()
    End Sub
    ''' <summary>
    ''' ClsMAKS scans the widths in steps of 50; the step chosen on the screen keeps the widths
    ''' that lie a whole number of steps above the narrowest one found.
    ''' </summary>
    Private Sub aplicaSalto()
        Dim filas = MyBase.getModelos.Rows.Cast(Of DataRow).ToList
        ' A step of 0 or less, or an empty table, keeps every row.
        If miSalto <= 0 OrElse filas.Count = 0 Then Return
        ' With widths 400, 450, 500, 550, 600 and a step of 100, menor is 400; 450 and 550 go
        ' because 50 Mod 100 is 50, leaving 400, 500 and 600.
        Dim menor As Integer = filas.Min(Function(r) CInt(r("BASE")))
        ' The filter runs over the list copy, so removing rows from the table inside the loop does
        ' not break the enumeration.
        For Each r In filas.Where(Function(f) (CInt(f("BASE")) - menor) Mod miSalto <> 0)
            MyBase.getModelos.Rows.Remove(r)
        Next
    End Sub
    ''' <summary>
    ''' This and the private members below map iClsMWSK onto the ClsMAKS members of the same name
    ''' with no logic of their own, so values, limits and checks are those of ClsMAKS.
    ''' </summary>
    Private Sub IniciameMWSK() Implements iClsMWSK.Iniciame
        Iniciame()
    End Sub
    Private WriteOnly Property IdiomaMWSK As String Implements iClsMWSK.Idioma
        Set(value As String)
            Idioma = value
        End Set
    End Property
    Private WriteOnly Property AlturaMWSK As Integer Implements iClsMWSK.Altura
        Set(value As Integer)
            Altura = value
        End Set
    End Property
    Private WriteOnly Property AlturaXMWSK As Integer Implements iClsMWSK.AlturaX
        Set(value As Integer)
            AlturaX = value
        End Set
    End Property
    Private WriteOnly Property BaseMWSK As Integer Implements iClsMWSK.Base
        Set(value As Integer)
            Base = value
        End Set
    End Property
    Private WriteOnly Property BaseXMWSK As Integer Implements iClsMWSK.BaseX
        Set(value As Integer)
            BaseX = value
        End Set
    End Property
    Private WriteOnly Property LongitudMWSK As Integer Implements iClsMWSK.Longitud
        Set(value As Integer)
            Longitud = value
        End Set
    End Property
    Private WriteOnly Property LongXMWSK As Integer Implements iClsMWSK.LongX
        Set(value As Integer)
            LongX = value
        End Set
    End Property
    Private WriteOnly Property APTMWSK As Integer Implements iClsMWSK.APT
        Set(value As Integer)
            APT = value
        End Set
    End Property
    Private WriteOnly Property LWAMWSK As Integer Implements iClsMWSK.LWA
        Set(value As Integer)
            LWA = value
        End Set
    End Property
    Private WriteOnly Property VCMWSK As Double Implements iClsMWSK.VC
        Set(value As Double)
            VC = value
        End Set
    End Property
    Private WriteOnly Property VSMWSK As Double Implements iClsMWSK.VS
        Set(value As Double)
            VS = value
        End Set
    End Property
    Private WriteOnly Property VZUMWSK As Integer Implements iClsMWSK.VZU
        Set(value As Integer)
            VZU = value
        End Set
    End Property
    Private WriteOnly Property NUMCELDASMWSK As Integer Implements iClsMWSK.NUMCELDAS
        Set(value As Integer)
            NUMCELDAS = value
        End Set
    End Property
    Private WriteOnly Property PotenciaMWSK As Integer Implements iClsMWSK.Potencia
        Set(value As Integer)
            Potencia = value
        End Set
    End Property
    Private WriteOnly Property CalculoMWSK As calculo.clsGeneral.Calculado Implements iClsMWSK.Calculo
        Set(value As calculo.clsGeneral.Calculado)
            Calculo = value
        End Set
    End Property
    Private WriteOnly Property AtenuacionesMWSK As DTOs.LwaDTO Implements iClsMWSK.Atenuaciones
        Set(value As DTOs.LwaDTO)
            Atenuaciones = value
        End Set
    End Property
    Private WriteOnly Property InicialMWSK As DTOs.LwaDTO Implements iClsMWSK.Inicial
        Set(value As DTOs.LwaDTO)
            Inicial = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the base Material directly; GetMWSK takes MATERIAL from each row instead.
    ''' </summary>
    Private Property MaterialMWSK As String Implements iClsMWSK.Material
        Get
            Return Material
        End Get
        Set(value As String)
            Material = value
        End Set
    End Property
    ''' <summary>
    ''' The limit arrays are returned as the base instances, so a caller writing into one changes
    ''' the base limits.
    ''' </summary>
    Private ReadOnly Property AptLimMWSK As Integer() Implements iClsMWSK.AptLim
        Get
            Return AptLim
        End Get
    End Property
    Private ReadOnly Property bLimMWSK As Integer() Implements iClsMWSK.bLim
        Get
            Return bLim
        End Get
    End Property
    Private ReadOnly Property hLimMWSK As Integer() Implements iClsMWSK.hLim
        Get
            Return hLim
        End Get
    End Property
    Private ReadOnly Property ContadorMWSK As Integer Implements iClsMWSK.Contador
        Get
            Return Contador
        End Get
    End Property
    Private ReadOnly Property FreLimMWSK As Integer() Implements iClsMWSK.FreLim
        Get
            Return FreLim
        End Get
    End Property
    Private ReadOnly Property LwaLimMWSK As Integer() Implements iClsMWSK.LwaLim
        Get
            Return LwaLim
        End Get
    End Property
    Private ReadOnly Property MensajeMWSK As String Implements iClsMWSK.Mensaje
        Get
            Return Mensaje
        End Get
    End Property
    Private ReadOnly Property oPotencia1MWSK As Integer Implements iClsMWSK.oPotencia1
        Get
            Return oPotencia1
        End Get
    End Property
    Private ReadOnly Property TotalMWSK As Integer Implements iClsMWSK.Total
        Get
            Return Total
        End Get
    End Property
    Private ReadOnly Property VcLimMWSK As Integer() Implements iClsMWSK.VcLim
        Get
            Return VcLim
        End Get
    End Property
    Private ReadOnly Property VsLimMWSK As Integer() Implements iClsMWSK.VsLim
        Get
            Return VsLim
        End Get
    End Property
    Private ReadOnly Property VzuLimMWSK As Integer() Implements iClsMWSK.VzuLim
        Get
            Return VzuLim
        End Get
    End Property
    Private ReadOnly Property RiLimMWSK As Integer() Implements iClsMWSK.RiLim
        Get
            Return RiLim
        End Get
    End Property
    Private Function VzuToVsMWSK(Vzu As Integer, nCeldas As Integer, Espacio As Integer, H As Integer) As Double Implements iClsMWSK.VzuToVs
        Return VzuToVs(Vzu, nCeldas, Espacio, H)
    End Function
    ''' <summary>
    ''' VsToVzu hands back an Integer, so the flow it gives carries no fraction.
    ''' </summary>
    Private Function VsToVzuMWSK(Vs As Double, nCeldas As Integer, Espacio As Integer, H As Integer) As Integer Implements iClsMWSK.VsToVzu
        Return VsToVzu(Vs, nCeldas, Espacio, H)
    End Function
End Class
