''' <summary>
''' Round silencer calculator behind frmRSNM and the RS BIM export: clsRS does the selection and
''' the acoustics; this class takes the inputs in the form of IClsRSNM (type, execution,
''' attenuation and initial spectrum as LwaDTO, the calculation mode as Calculado) and hands the
''' results on as RSDto.
''' </summary>
Public Class ClsRSNM
    Inherits clsRS
    Implements IClsRSNM

    ''' <summary>
    ''' Type set through Tipo. It is the first part of CODIGO, the TIPO of each DTO and the key of
    ''' the TIPO text.
    ''' </summary>
    Private miTipo As String
    ''' <summary>
    ''' Execution set through Modelo. It never reaches clsRS: it only replaces MODELO in the
    ''' finished rows, forms the second part of CODIGO and selects the EJECUCION text.
    ''' </summary>
    Private miEjecucion As String
    ''' <summary>
    ''' Language passed to sacaTextos in llenaModelosRS. When that language yields no rows, the
    ''' English texts are used instead.
    ''' </summary>
    Private _lengua As String
    ''' <summary>
    ''' Material, finish and connection are only copied into the rows, the code and the text. No
    ''' step of the calculation in this class reads them.
    ''' </summary>
    Private _Material As String
    Private _Barniz As String
    Private _Conexion As String

    ''' <summary>
    ''' The result rows also carry what frmRSNM shows and stores of a line: type, execution, splitter
    ''' size, finish, code and text.
    ''' </summary>
    Public Sub New()
        ' The extra columns go into the table that getModelos returns, so they exist before any
        ' llenaModelos. A name the base table already has would make Add throw.
        MyBase.New()
        With MyBase.getModelos.Columns
            ' TAMCELDA is filled from K in llenaModelosRS, so the rows carry the splitter size
            ' under this name.
            .Add("TIPO", GetType(String)) : .Add("TAMCELDA", GetType(Integer))
            .Add("MATERIAL", GetType(String)) : .Add("BARNIZ", GetType(String)) : .Add("CONEXION", GetType(String))
            .Add("CODIGO", GetType(String)) : .Add("TEXTO", GetType(String)) : .Add("DC_TEXTO", GetType(String))
        End With
    End Sub

    ''' <summary>
    ''' The type (RS) selects the catalogue rows of clsRS; the execution (N, M) is kept for the
    ''' size lists and the result rows.
    ''' </summary>
    Public WriteOnly Property Tipo As String Implements IClsRSNM.Tipo
        Set(value As String)
            ' The type is also handed to clsRS as its Modelo, which is what the catalogue
            ' selection there filters on.
            miTipo = value
            MyBase.Modelo = value
        End Set
    End Property
    ''' <summary>
    ''' Shadows hides the base Modelo. A call through this class or IClsRSNM stores only the
    ''' execution and leaves the type set by Tipo untouched in clsRS. Setting Modelo through a clsRS
    ''' reference would reach the base instead.
    ''' </summary>
    Public Shadows WriteOnly Property Modelo As String Implements IClsRSNM.Modelo
        Set(value As String)
            miEjecucion = value
        End Set
    End Property
    Public WriteOnly Property Idioma As String Implements IClsRSNM.Idioma
        Set(value As String)
            _lengua = value
        End Set
    End Property
    Public Property Material As String Implements IClsRSNM.Material
        Get
            Return _Material
        End Get
        Set(value As String)
            _Material = value
        End Set
    End Property
    Public Property Barniz As String Implements IClsRSNM.Barniz
        Get
            Return _Barniz
        End Get
        Set(value As String)
            _Barniz = value
        End Set
    End Property
    Public Property Conexion As String Implements IClsRSNM.Conexion
        Get
            Return _Conexion
        End Get
        Set(value As String)
            _Conexion = value
        End Set
    End Property
    Public Shadows WriteOnly Property Calculo As calculo.clsGeneral.Calculado Implements IClsRSNM.Calculo
        Set(value As calculo.clsGeneral.Calculado)
            ' The enum values 0 to 4 are passed on as plain integers.
            MyBase.Calculo = CInt(value)
        End Set
    End Property
    Public WriteOnly Property Atenuaciones As DTOs.LwaDTO Implements IClsRSNM.Atenuaciones
        Set(value As DTOs.LwaDTO)
            ' As in ClsMAKS, a band of 0 asks for no attenuation; clsRS reads that as "".
            F63 = banda(value.F63) : F125 = banda(value.F125) : F250 = banda(value.F250) : F500 = banda(value.F500)
            F1000 = banda(value.F1000) : F2000 = banda(value.F2000) : F4000 = banda(value.F4000) : F8000 = banda(value.F8000)
        End Set
    End Property
    ''' <summary>
    ''' A band of 12 becomes "12". Both 0 and any negative value become "", so a negative
    ''' attenuation is also read as none.
    ''' </summary>
    Private Function banda(valor As Integer) As String
        Return If(valor > 0, valor.ToString, "")
    End Function
    Public Shadows WriteOnly Property Inicial As DTOs.LwaDTO Implements IClsRSNM.Inicial
        Set(value As DTOs.LwaDTO)
            ' The array keeps band order 63 to 8000 Hz, which is the order clsRS receives.
            MyBase.Inicial = New Integer() {value.F63, value.F125, value.F250, value.F500, value.F1000, value.F2000, value.F4000, value.F8000}
        End Set
    End Property
    Public ReadOnly Property RiLim As Integer() Implements IClsRSNM.RiLim
        Get
            ' A new array is built on each read, so a caller that changes it does not change the
            ' next result.
            Return New Integer(1) {0, 150}
        End Get
    End Property
    ''' <summary>
    ''' The size lists of the type; the executions share them.
    ''' </summary>
    Public ReadOnly Property NWLista(tipo As String) As List(Of String) Implements IClsRSNM.NW
        Get
            ' Both executions list the RS sizes, and any other type is looked up as given. The
            ' result is a new list, so editing it does not touch the base.
            Return New List(Of String)(MyBase.NW(If(tipo = "N" Or tipo = "M", "RS", tipo)))
        End Get
    End Property
    Public ReadOnly Property Longitudes(tipo As String) As List(Of String) Implements IClsRSNM.Longitudes
        Get
            ' Returns the same eight lengths whatever tipo is, as a new list on each call.
            Return New List(Of String) From {"0", "600", "900", "1200", "1500", "1800", "2100", "2400"}
        End Get
    End Property
    Public ReadOnly Property GetRS As List(Of DTOs.RSDto) Implements IClsRSNM.GetRS
        Get
            ' Read this after llenaModelosRS, which fills CODIGO, TEXTO and DC_TEXTO. TIPO,
            ' MODELO, MATERIAL, BARNIZ and CONEXION come from the current fields, so changing them
            ' afterwards changes the DTOs but not the CODIGO or TEXTO already in the rows.
            Dim lista As New List(Of DTOs.RSDto)
            For Each l As DataRow In getModelos.Rows
                lista.Add(New DTOs.RSDto With {
                    .TIPO = miTipo, .MODELO = miEjecucion, .DIAMETRO = l("DIAMETRO"), .LONGITUD = l("LONGITUD"), .PARED = l("PARED"),
                    .TAMCELDA = l("K"), .APT = l("APT"), .LWA = l("LWA"), .VC = l("VC"), .VS = l("VS"), .VZU = l("VZU"), .DBA = l("DBA"),
                    .ORIGEN = l("ORIGEN").ToString, .PESO = l("PESO"), .PRECIO = l("PRECIO"), .PG = l("PG").ToString,
                    .F63 = l("F63"), .F125 = l("F125"), .F250 = l("F250"), .F500 = l("F500"),
                    .F1000 = l("F1000"), .F2000 = l("F2000"), .F4000 = l("F4000"), .F8000 = l("F8000"),
                    .F63str = l("F63str"), .F125str = l("F125str"), .F250str = l("F250str"), .F500str = l("F500str"), .F1000str = l("F1000str"),
                    .F2000str = l("F2000str"), .F4000str = l("F4000str"), .F8000str = l("F8000str"),
                    .MATERIAL = _Material, .BARNIZ = _Barniz, .CONEXION = _Conexion,
                    .CODIGO = l("CODIGO").ToString, .TEXTO = l("TEXTO").ToString, .DC_TEXTO = l("DC_TEXTO").ToString,
                    .DLLVERSION = Me.GetType().Assembly.GetName().Version.ToString()})
            Next
            ' One DTO per result row, in table order. An empty table gives an empty list.
            Return lista
        End Get
    End Property
    ''' <summary>
    ''' Same free area as clsRS: the circle of Diametro − 2, less (Diametro − 2)·Celda for the
    ''' models with a core.
    ''' </summary>
    Private Function areaLibre(modelo As String, diametro As Integer, celda As Integer) As Double
        ' Example: Diametro 315 gives π × 313² / 4 ≈ 76,945.
        Dim area As Double = Math.PI * (diametro - 2) ^ 2 / 4
        ' With Celda 50 and a model other than "RS", 313 × 50 = 15,650 is taken off, leaving about
        ' 61,295. Any string other than exactly "RS" counts as having a core.
        If modelo <> "RS" Then area -= (diametro - 2) * celda
        Return area
    End Function
    Public Function VzuToVs(modelo As String, diametro As Integer, celda As Integer, vzu As Integer) As Double Implements IClsRSNM.VzuToVs
        ' Mode 1 divides: vzu 1000 over an area of 76,945 gives 1,000,000 / (76,945 × 3.6) ≈ 3.6,
        ' rounded to one decimal.
        Return calGen.VVarea(areaLibre(modelo, diametro, celda), vzu, 1)
    End Function
    Public Function VSToVzu(modelo As String, diametro As Integer, celda As Integer, vs As Double) As Double Implements IClsRSNM.VSToVzu
        ' Mode 0 multiplies: vs 3.6 on an area of 76,945 gives 76.945 × 3.6 × 3.6 ≈ 997, rounded
        ' to a whole number.
        Return calGen.VVarea(areaLibre(modelo, diametro, celda), vs, 0)
    End Function

    ''' <summary>
    ''' The private interface implementations from here on forward to the clsRS members of the same
    ''' name.
    ''' </summary>
    Private Sub IniciameRS() Implements IClsRSNM.Iniciame
        Iniciame()
    End Sub
    Private Function getModelosRS() As DataTable Implements IClsRSNM.getModelos
        Return getModelos()
    End Function
    Private Sub llenaModelosRS() Implements IClsRSNM.llenaModelos
        ' The base calculation runs first, and the loop below then rewrites each row it produced.
        ' If Tipo, Modelo or the finish properties are unset at that point, their parts of CODIGO
        ' come out empty.
        llenaModelos()
        ' clsRS keeps the type in MODELO while it calculates; the finished rows get the execution
        ' there, as frmRSNM reads it, and their code and text, e.g. RS-N-0315-1200-50-0-SV-0000-KA0
        ' (nine parts, as the BIM service's geometry names read them).
        Dim textos As DataTable = New Datos.ClsDatosXML("").sacaTextos("RS", _lengua)
        ' A language with no texts falls back to English. If English has none either, every lookup
        ' below gives "".
        If textos.Rows.Count = 0 Then textos = New Datos.ClsDatosXML("").sacaTextos("RS", "EN")
        For Each l As DataRow In getModelos.Rows
            ' MODELO is overwritten only here, after the base has finished with it.
            l("TIPO") = miTipo : l("MODELO") = miEjecucion : l("TAMCELDA") = l("K")
            l("MATERIAL") = _Material : l("BARNIZ") = _Barniz : l("CONEXION") = _Conexion
            ' Diameter and length are left-padded to four digits: 315 becomes 0315 and 1200 stays
            ' as it is. Wall and K are written unpadded, and a value longer than four digits is
            ' not cut.
            l("CODIGO") = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}", miTipo, miEjecucion, l("DIAMETRO").ToString.PadLeft(4, "0"c),
                                        l("LONGITUD").ToString.PadLeft(4, "0"c), l("PARED"), l("K"), _Material, _Barniz, _Conexion)
            ' Seven parts are joined with " | ". An entry missing from the text table gives "" and
            ' leaves an empty part between the separators. The [NW], [L] and [S] placeholders take
            ' the row's diameter, length and wall.
            l("TEXTO") = String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6}", buscaTexto(textos, "TIPO", miTipo),
                                       buscaTexto(textos, "EJECUCION", miEjecucion), buscaTexto(textos, "NW").Replace("[NW]", l("DIAMETRO")),
                                       buscaTexto(textos, "L").Replace("[L]", l("LONGITUD")), buscaTexto(textos, "PARED").Replace("[S]", l("PARED")),
                                       buscaTexto(textos, "MATERIAL", _Material), buscaTexto(textos, "CONEXION", _Conexion))
            ' DC_TEXTO holds only the weight text, with [P] replaced by PESO.
            l("DC_TEXTO") = buscaTexto(textos, "DC_PESO").Replace("[P]", l("PESO"))
        Next
    End Sub
    ''' <summary>
    ''' The text of one entry of the text table, or "" when it holds none.
    ''' </summary>
    Private Function buscaTexto(textos As DataTable, var As String, Optional opc As String = "-") As String
        ' Single quotes are doubled so the values cannot break the Select filter. opc defaults to
        ' "-" for entries without an option, and Nothing is searched as "".
        Dim filas() As DataRow = textos.Select(String.Format("var ='{0}' AND opc='{1}'", var.Replace("'", "''"), If(opc, "").Replace("'", "''")))
        ' Zero matches and more than one both give "", so a duplicated entry in the text table
        ' blanks that part.
        Return If(filas.Length = 1, filas(0)("texto").ToString, "")
    End Function
    Private Function miFiltroRS(Vc As Double, Vs As Double, Vzu As Double) As Boolean Implements IClsRSNM.miFiltro
        Return miFiltro(Vc, Vs, Vzu)
    End Function
    ''' <summary>
    ''' The limits and counters below are returned exactly as clsRS gives them.
    ''' </summary>
    Private ReadOnly Property AptLimRS As Integer() Implements IClsRSNM.AptLim
        Get
            Return AptLim
        End Get
    End Property
    Private ReadOnly Property ContadorRS As Integer Implements IClsRSNM.Contador
        Get
            Return Contador
        End Get
    End Property
    Private ReadOnly Property MensajeRS As String Implements IClsRSNM.Mensaje
        Get
            Return Mensaje
        End Get
    End Property
    Private ReadOnly Property FreLimRS As Integer() Implements IClsRSNM.FreLim
        Get
            Return FreLim
        End Get
    End Property
    Private ReadOnly Property LwaLimRS As Integer() Implements IClsRSNM.LwaLim
        Get
            Return LwaLim
        End Get
    End Property
    Private ReadOnly Property NWLimRS(tipo As String) As Integer() Implements IClsRSNM.NWLim
        Get
            Return NWLim(tipo)
        End Get
    End Property
    Private ReadOnly Property TotalRS As Integer Implements IClsRSNM.Total
        Get
            Return Total
        End Get
    End Property
    Private ReadOnly Property VcLimRS As Integer() Implements IClsRSNM.VcLim
        Get
            Return VcLim
        End Get
    End Property
    Private ReadOnly Property VsLimRS As Integer() Implements IClsRSNM.VsLim
        Get
            Return VsLim
        End Get
    End Property
    Private ReadOnly Property VzuLimRS As Integer() Implements IClsRSNM.VzuLim
        Get
            Return VzuLim
        End Get
    End Property
    Private ReadOnly Property oPotencia1RS As Integer Implements IClsRSNM.oPotencia1
        Get
            Return oPotencia1
        End Get
    End Property
    ''' <summary>
    ''' The write-only inputs below pass straight to the clsRS members of the same name, with no
    ''' check here.
    ''' </summary>
    Private WriteOnly Property OrigenRS As String Implements IClsRSNM.Origen
        Set(value As String)
            Origen = value
        End Set
    End Property
    Private WriteOnly Property SRS As Integer Implements IClsRSNM.S
        Set(value As Integer)
            S = value
        End Set
    End Property
    Private WriteOnly Property ParedRS As Integer Implements IClsRSNM.Pared
        Set(value As Integer)
            Pared = value
        End Set
    End Property
    Private WriteOnly Property ParedXRS As Integer Implements IClsRSNM.ParedX
        Set(value As Integer)
            ParedX = value
        End Set
    End Property
    Private WriteOnly Property DiametroRS As Integer Implements IClsRSNM.Diametro
        Set(value As Integer)
            Diametro = value
        End Set
    End Property
    Private WriteOnly Property LongitudRS As Integer Implements IClsRSNM.Longitud
        Set(value As Integer)
            Longitud = value
        End Set
    End Property
    Private WriteOnly Property DiametroXRS As Integer Implements IClsRSNM.DiametroX
        Set(value As Integer)
            DiametroX = value
        End Set
    End Property
    Private WriteOnly Property LongitudXRS As Integer Implements IClsRSNM.LongitudX
        Set(value As Integer)
            LongitudX = value
        End Set
    End Property
    Private WriteOnly Property PotenciaRS As Integer Implements IClsRSNM.Potencia
        Set(value As Integer)
            Potencia = value
        End Set
    End Property
    Private WriteOnly Property LWARS As Integer Implements IClsRSNM.LWA
        Set(value As Integer)
            LWA = value
        End Set
    End Property
    Private WriteOnly Property APTRS As Integer Implements IClsRSNM.APT
        Set(value As Integer)
            APT = value
        End Set
    End Property
    Private WriteOnly Property VSRS As Double Implements IClsRSNM.VS
        Set(value As Double)
            VS = value
        End Set
    End Property
    Private WriteOnly Property VZURS As Integer Implements IClsRSNM.VZU
        Set(value As Integer)
            VZU = value
        End Set
    End Property
    Private WriteOnly Property VCRS As Double Implements IClsRSNM.VC
        Set(value As Double)
            VC = value
        End Set
    End Property
End Class
