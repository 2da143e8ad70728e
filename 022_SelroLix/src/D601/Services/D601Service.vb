' Builds a list of calculated D601 selection lines from XML catalogues and from input values that
' the caller sets through the properties. The constructor deserializes four XML catalogues
' (models, acoustic corrections, batteries, equipment) into in-memory lists, which the lookup
' helpers then query. After setting the properties, the caller runs llenaModelos: miPatron filters
' the models, _D601Limites keeps those it accepts, and unD601 expands each kept model into one or
' more lines depending on Entrada. calculoD601 solves whichever of PS, VZU or nozzle opening is
' missing, then computes the water side for cooling and/or heating according to Uso, then the
' sound level and the outlet speed. It appends every line that passes lineaValida to the inherited
' _D601s list, which llenaModelos clears at the start of each run.
Imports System.IO
Imports System.Xml.Serialization
Imports BELVOVIA.Luft.Infrastructure.Linq
Imports SelroLix.D601.DAOs
Imports SelroLix.D601.DTOs
Imports SelroLix.XMLServices

Namespace D601.Services

    ''' <summary>
    ''' Holds the calculation inputs as mutable properties, so one instance serves one selection at
    ''' a time. A second llenaModelos call replaces the previous results in _D601s.
    ''' </summary>
    Public Class D601Service

        Inherits D601BaseServices : Implements ID601Service

#Region "Fields"

        ''' <summary>
        ''' Assigned by a field initializer, which in VB runs before the constructor body, so the
        ''' Charge* calls in New can already use it.
        ''' </summary>
        Private _XMLService As IXMLService = New XMLService
        ''' <summary>
        ''' Catalogue lists filled once by the constructor and only read afterwards by miPatron,
        ''' getAcustico, getBateria and getEquipo.
        ''' </summary>
        Private _D601Modelos As IEnumerable(Of D601ModeloDTO)
        Private _D601Acusticos As IEnumerable(Of D601AcusticoDTO)
        Private _D601Baterias As IEnumerable(Of D601BateriaDTO)
        Private _D601Equipos As IEnumerable(Of D601EquipoDTO)
        ''' <summary>
        ''' Result of the last miPatron call made by llenaModelos; it is replaced on every run.
        ''' </summary>
        Private _Patron As IEnumerable(Of D601ModeloDTO)

        Private _Gama As String = ""
        Private _Modelo As String = ""
        Private _Vias As Integer = 0
        ''' <summary>
        ''' CStr(0) is "0", which matches neither "&gt;" nor "&lt;" in miPatron, so by default the
        ''' NL filter is an exact match.
        ''' </summary>
        Private _ComparadorLongitud As String = CStr(0)
        Private _Longitud As Integer = 0
        Private _NL As String = ""
        Private _Tobera As String = ""
        Private _Instalacion As String = ""
        Private _Bocas As String = ""
        Private _BocasDiametro As String = ""
        ''' <summary>
        ''' Same default as ComparadorLongitud: "0" falls into the equality branch of the diameter
        ''' filter.
        ''' </summary>
        Private _ComparadorDiametro As String = CStr(0)
        Private _Uso As String = ""
        Private _Entrada As String = ""
        Private _CalculoPor As String = ""
        Private _AjusteTobera As Integer = 0
        Private _PS As Double = 0.0
        Private _VZU As Integer = 0
        Private _TW1_K As Double = 0.0
        Private _TW2_K As Double = 0.0
        Private _TR_K As Double = 0.0
        Private _TP_K As Double = 0.0
        Private _VW_K As Integer = 0
        Private _TW1_H As Double = 0.0
        Private _TW2_H As Double = 0.0
        Private _TR_H As Double = 0.0
        Private _TP_H As Double = 0.0
        Private _VW_H As Integer = 0

#End Region

#Region "Properties"

        Public Property Gama As String Implements ID601Service.Gama
            Get
                Return _Gama
            End Get
            Set(value As String)
                _Gama = value
            End Set
        End Property

        Public Property Modelo As String Implements ID601Service.Modelo
            Get
                Return _Modelo
            End Get
            Set(value As String)
                _Modelo = value
            End Set
        End Property

        Public Property Vias As Integer Implements ID601Service.Vias
            Get
                Return _Vias
            End Get
            Set(value As Integer)
                _Vias = value
            End Set
        End Property

        Public Property ComparadorLongitud As String Implements ID601Service.ComparadorLongitud
            Get
                Return _ComparadorLongitud
            End Get
            Set(value As String)
                _ComparadorLongitud = value
            End Set
        End Property

        Public Property Longitud As Integer Implements ID601Service.Longitud
            Get
                Return _Longitud
            End Get
            Set(value As Integer)
                _Longitud = value
            End Set
        End Property

        Public Property NL As String Implements ID601Service.NL
            Get
                Return _NL
            End Get
            Set(value As String)
                _NL = value
            End Set
        End Property

        Public Property Tobera As String Implements ID601Service.Tobera
            Get
                Return _Tobera
            End Get
            Set(value As String)
                _Tobera = value
            End Set
        End Property

        Public Property Instalacion As String Implements ID601Service.Instalacion
            Get
                Return _Instalacion
            End Get
            Set(value As String)
                _Instalacion = value
            End Set
        End Property

        Public Property Bocas As String Implements ID601Service.Bocas
            Get
                Return _Bocas
            End Get
            Set(value As String)
                _Bocas = value
            End Set
        End Property

        Public Property BocasDiametro As String Implements ID601Service.BocasDiametro
            Get
                Return _BocasDiametro
            End Get
            Set(value As String)
                _BocasDiametro = value
            End Set
        End Property

        Public Property ComparadorDiametro As String Implements ID601Service.ComparadorDiametro
            Get
                Return _ComparadorDiametro
            End Get
            Set(value As String)
                _ComparadorDiametro = value
            End Set
        End Property

        Public Property Uso As String Implements ID601Service.Uso
            Get
                Return _Uso
            End Get
            Set(value As String)
                _Uso = value
            End Set
        End Property

        Public Property Entrada As String Implements ID601Service.Entrada
            Get
                Return _Entrada
            End Get
            Set(value As String)
                _Entrada = value
            End Set
        End Property

        Public Property CalculoPor As String Implements ID601Service.CalculoPor
            Get
                Return _CalculoPor
            End Get
            Set(value As String)
                _CalculoPor = value
            End Set
        End Property

        Public Property Ajustetobera As Integer Implements ID601Service.Ajustetobera
            Get
                Return _AjusteTobera
            End Get
            Set(value As Integer)
                _AjusteTobera = value
            End Set
        End Property

        Public Property PS As Double Implements ID601Service.PS
            Get
                Return _PS
            End Get
            Set(value As Double)
                _PS = value
            End Set
        End Property

        Public Property VZU As Integer Implements ID601Service.VZU
            Get
                Return _VZU
            End Get
            Set(value As Integer)
                _VZU = value
            End Set
        End Property

        Public Property TW1_K As Double Implements ID601Service.TW1_K
            Get
                Return _TW1_K
            End Get
            Set(value As Double)
                _TW1_K = value
            End Set
        End Property

        Public Property TW2_K As Double Implements ID601Service.TW2_K
            Get
                Return _TW2_K
            End Get
            Set(value As Double)
                _TW2_K = value
            End Set
        End Property

        Public Property TR_K As Double Implements ID601Service.TR_K
            Get
                Return _TR_K
            End Get
            Set(value As Double)
                _TR_K = value
            End Set
        End Property

        Public Property TP_K As Double Implements ID601Service.TP_K
            Get
                Return _TP_K
            End Get
            Set(value As Double)
                _TP_K = value
            End Set
        End Property

        Public Property VW_K As Integer Implements ID601Service.VW_K
            Get
                Return _VW_K
            End Get
            Set(value As Integer)
                _VW_K = value
            End Set
        End Property

        Public Property TW1_H As Double Implements ID601Service.TW1_H
            Get
                Return _TW1_H
            End Get
            Set(value As Double)
                _TW1_H = value
            End Set
        End Property

        Public Property TW2_H As Double Implements ID601Service.TW2_H
            Get
                Return _TW2_H
            End Get
            Set(value As Double)
                _TW2_H = value
            End Set
        End Property

        Public Property TR_H As Double Implements ID601Service.TR_H
            Get
                Return _TR_H
            End Get
            Set(value As Double)
                _TR_H = value
            End Set
        End Property

        Public Property TP_H As Double Implements ID601Service.TP_H
            Get
                Return _TP_H
            End Get
            Set(value As Double)
                _TP_H = value
            End Set
        End Property

        Public Property VW_H As Integer Implements ID601Service.VW_H
            Get
                Return _VW_H
            End Get
            Set(value As Integer)
                _VW_H = value
            End Set
        End Property

        ''' <summary>
        ''' Copied onto every line by LineaBase.
        ''' </summary>
        Public Property HR As Integer = 0 Implements ID601Service.HR

        ''' <summary>
        ''' Copied onto each line by LineaBase, and also read directly by PSvzu, VZUps and Apertura
        ''' through patm(ALTITUD). The line value and this property are therefore the same input.
        ''' </summary>
        Public Property ALTITUD As Integer = 0 Implements ID601Service.ALTITUD

#End Region

        ''' <summary>
        ''' The catalogues load in this order with no Try, so a missing or malformed resource makes
        ''' construction itself throw. No half-loaded instance is returned.
        ''' </summary>
        Public Sub New()
            ' cargamos el fichero XML
            ChargeModelos("SelroLix.D601Modelos.xml")
            ChargeAcusticos("SelroLix.D601Acusticos.xml")
            ChargeBaterias("SelroLix.D601Baterias.xml")
            ChargeEquipos("SelroLix.D601Equipos.xml")
        End Sub

#Region "Funciones generales"

        ''' <summary>
        ''' Entry point after the properties are set. It gathers the filter inputs, selects the
        ''' matching models, resets the shared result list, and sends each model that the limits
        ''' accept to unD601. unD601 adds the lines through calculoD601.
        ''' </summary>
        Public Sub llenaModelos() Implements ID601Service.llenaModelos
            Dim params As New D601ModelosParamsDTO With {
                .Modelo = "D601",
                .Ranuras = Me.Vias,
                .Tobera = Me.Tobera,
                .NL = Me.NL,
                .Bocas = Me.Bocas,
                .Diametro = Me.BocasDiametro,
                .ComparadorLongitud = Me.ComparadorLongitud,
                .ComparadorDiametro = Me.ComparadorDiametro
            }

            ' If miPatron hits an exception it returns Nothing instead of a list.
            _Patron = miPatron(params)
            ' Clearing happens before the loop, so _D601s only holds lines from this run.
            _D601s.Clear()

            For Each obMod As D601ModeloDTO In _Patron
                Dim D601Lim As D601CodigoDTO
                ' A clone is used so that setting NL and tobera for the limit check does not
                ' change the shared CodigoDTO that LineaBase later clones for each line.
                D601Lim = Me.CodigoDTO.Clone
                D601Lim.NL = obMod.NL
                D601Lim.ModeloTobera = obMod.Tobera
                ' Models rejected by TieneLmin produce no lines. The Boolean that unD601 returns
                ' is ignored, so a model that fails silently adds nothing.
                If Me._D601Limites.TieneLmin(D601Lim) Then unD601(obMod)
            Next

        End Sub

        ''' <summary>
        ''' Looks up the catalogue rows that one model needs, then builds the input lines for the
        ''' current Entrada mode and hands each one to calculoD601. It returns False only when an
        ''' exception escapes into its own Catch. An Entrada value with no matching case builds
        ''' nothing and still returns True.
        ''' </summary>
        Private Function unD601(D601Base As D601ModeloDTO) As Boolean
            Try
                Dim D601Acustico As D601AcusticoDTO
                Dim D601BateriaFrio As D601BateriaDTO
                Dim D601BateriaCalor As D601BateriaDTO
                Dim D601Equipo As D601EquipoDTO
                Dim obBase00 As D601DTO
                Dim obBase3 As D601DTO
                Dim obBase0 As D601DTO
                Dim obBase1 As D601DTO

                ' The three lookups return Nothing when they find no match or more than one. The
                ' calculation then receives Nothing, and the exception it raises is swallowed
                ' inside calculoD601.
                D601Acustico = getAcustico(D601Base.NL, D601Base.Bocas, D601Base.Diametro)
                ' Instalacion is a String passed to an Integer parameter, so it is converted
                ' implicitly here. A value that cannot convert throws, and this Try returns False.
                D601BateriaFrio = getBateria(Instalacion, "FRIO")
                D601BateriaCalor = getBateria(Instalacion, "CALOR")
                D601Equipo = getEquipo(D601Base.NL)

                Select Case Entrada
                    ' The loops run 5 PS values by 4 openings, giving 20 lines. For example, the
                    ' first line has PS 50 and opening 25, and the last has PS 200 and opening
                    ' 100. calculoD601 then derives VZU for each.
                    Case "*"
                        ' Esta llamada siempre calcula los 20 casos al pormenor
                        Dim Pss() As Integer = New Integer() {25, 50, 75, 100}
                        Dim Vzus() As Integer = New Integer() {50, 75, 100, 150, 200}
                        For Each vzu As Integer In Vzus
                            For Each Pjt As Integer In Pss
                                obBase00 = LineaBase()
                                obBase00.NL = D601Base.NL
                                obBase00.LONGITUD = D601Base.Longitud
                                obBase00.MODELOTOBERA = D601Base.Tobera
                                obBase00.BOCADIAMETRO = D601Base.Diametro
                                obBase00.AJUSTETOBERA = Pjt
                                obBase00.PS = vzu
                                calculoD601(obBase00, D601Equipo, D601BateriaFrio, D601BateriaCalor, D601Acustico)
                            Next
                        Next

                    ' The opening takes 25, 50, 75 and 100. PS is left to calculoD601, which
                    ' derives it from the VZU property copied by LineaBase.
                    Case "VP"
                        ' Esta llamada calcula referido al PS
                        Dim Pss() As Integer = New Integer() {25, 50, 75, 100}
                        For Each Pjt As Integer In Pss
                            obBase3 = LineaBase()
                            obBase3.NL = D601Base.NL
                            obBase3.LONGITUD = D601Base.Longitud
                            obBase3.MODELOTOBERA = D601Base.Tobera
                            obBase3.BOCADIAMETRO = D601Base.Diametro
                            obBase3.AJUSTETOBERA = Pjt
                            calculoD601(obBase3, D601Equipo, D601BateriaFrio, D601BateriaCalor, D601Acustico)
                        Next

                    ' Same four openings, but here calculoD601 derives VZU from the PS property.
                    Case "PS"
                        ' Esta llamada calcula referido al Caudal
                        Dim Pss() As Integer = New Integer() {25, 50, 75, 100}
                        For Each Pjt As Integer In Pss
                            obBase0 = LineaBase()
                            obBase0.NL = D601Base.NL
                            obBase0.LONGITUD = D601Base.Longitud
                            obBase0.MODELOTOBERA = D601Base.Tobera
                            obBase0.BOCADIAMETRO = D601Base.Diametro
                            obBase0.AJUSTETOBERA = Pjt
                            calculoD601(obBase0, D601Equipo, D601BateriaFrio, D601BateriaCalor, D601Acustico)
                        Next

                    ' The opening stays at the Ajustetobera property while PS takes five values.
                    ' VZU is derived for each, giving 5 lines.
                    Case "%"
                        ' Esta llamada calcula referido al % apertura
                        Dim vzus() As Integer = New Integer() {50, 75, 100, 150, 200}
                        For Each vzu As Integer In vzus
                            obBase1 = LineaBase()
                            obBase1.NL = D601Base.NL
                            obBase1.LONGITUD = D601Base.Longitud
                            obBase1.MODELOTOBERA = D601Base.Tobera
                            obBase1.BOCADIAMETRO = D601Base.Diametro
                            obBase1.PS = vzu
                            calculoD601(obBase1, D601Equipo, D601BateriaFrio, D601BateriaCalor, D601Acustico)
                        Next

                    ' A single line: PS and VZU come from the properties, and calculoD601 solves
                    ' for the opening.
                    Case "VPPS"
                        Dim obBase00Fijo As D601DTO = LineaBase()
                        obBase00Fijo.NL = D601Base.NL
                        obBase00Fijo.LONGITUD = D601Base.Longitud
                        obBase00Fijo.MODELOTOBERA = D601Base.Tobera
                        obBase00Fijo.BOCADIAMETRO = D601Base.Diametro
                        calculoD601(obBase00Fijo, D601Equipo, D601BateriaFrio, D601BateriaCalor, D601Acustico)

                    ' A single line: VZU and the opening are fixed, and calculoD601 derives PS.
                    Case "VP%"
                        Dim obBase3Fijo As D601DTO = LineaBase()
                        obBase3Fijo.NL = D601Base.NL
                        obBase3Fijo.LONGITUD = D601Base.Longitud
                        obBase3Fijo.MODELOTOBERA = D601Base.Tobera
                        obBase3Fijo.BOCADIAMETRO = D601Base.Diametro
                        calculoD601(obBase3Fijo, D601Equipo, D601BateriaFrio, D601BateriaCalor, D601Acustico)

                    ' A single line: PS and the opening are fixed, and calculoD601 derives VZU.
                    Case "PS%"
                        Dim obBase0Fijo As D601DTO = LineaBase()
                        obBase0Fijo.NL = D601Base.NL
                        obBase0Fijo.LONGITUD = D601Base.Longitud
                        obBase0Fijo.MODELOTOBERA = D601Base.Tobera
                        obBase0Fijo.BOCADIAMETRO = D601Base.Diametro
                        calculoD601(obBase0Fijo, D601Equipo, D601BateriaFrio, D601BateriaCalor, D601Acustico)

                End Select

                Return True

            Catch ex As Exception
                Return False

            End Try

        End Function

        ''' <summary>
        ''' Builds a fresh line seeded from the current properties, with every result field zeroed.
        ''' Each line gets its own DTO, so no two lines share result fields.
        ''' </summary>
        Private Function LineaBase() As D601DTO
            Dim obBase As New D601DTO
            Try
                ' NL and MODELOTOBERA start empty for unD601 to fill. CODIGODTO is a clone so that
                ' revisaCodigoDTO can edit it per line. If this initializer throws, the empty
                ' D601DTO created above is returned instead.
                obBase = New D601DTO With {
                    .GAMA = Me.Gama,
                    .MODELO = Me.Modelo,
                    .VIASIMPULSION = CStr(Me.Vias),
                    .NL = "",
                    .MODELOTOBERA = "",
                    .INSTALACION = Me.Instalacion,
                    .BOCAS = Me.Bocas,
                    .BOCADIAMETRO = Me.BocasDiametro,
                    .USO = Me.Uso,
                    .PS = Me.PS,
                    .VZU = Me.VZU,
                    .AJUSTETOBERA = Me.Ajustetobera,
                    .ALTITUD = Me.ALTITUD,
                    .TW1_K = Me.TW1_K,
                    .TW2_K = Me.TW2_K,
                    .TR_K = Me.TR_K,
                    .TP_K = Me.TP_K,
                    .TL2_K = 0,
                    .VW_K = Me.VW_K,
                    .QL_K = 0,
                    .QW_K = 0,
                    .QT_K = 0,
                    .PAW_K = 0,
                    .TW1_H = Me.TW1_H,
                    .TW2_H = Me.TW2_H,
                    .TR_H = Me.TR_H,
                    .TP_H = Me.TP_H,
                    .TL2_H = 0,
                    .VW_H = Me.VW_H,
                    .QL_H = 0,
                    .QW_H = 0,
                    .QT_H = 0,
                    .PAW_H = 0,
                    .HR = Me.HR,
                    .F63 = 0,
                    .F125 = 0,
                    .F250 = 0,
                    .F500 = 0,
                    .F1000 = 0,
                    .F2000 = 0,
                    .F4000 = 0,
                    .F8000 = 0,
                    .LWA = 0,
                    .X = 0,
                    .Y = 0,
                    .LSU = 0,
                    .VmaxTE = 0,
                    .VmaxSU = 0,
                    .TV = 0,
                    .I = 0,
                    .XKR = 0,
                    .XW = 0,
                    .CODIGOGRID = "",
                    .CODIGODTO = Me.CodigoDTO.Clone,
                    .CODIGO = "",
                    .TEXTO = "",
                    .DLLVERSION = Me.GetType.Assembly.GetName.Version.ToString
                }

            Catch ex As Exception

            End Try
            Return obBase
        End Function

#End Region

#Region "Funciones Acusticas"

        ''' <summary>
        ''' Opens the named resource through _XMLService and deserializes the list wrapper. Only the
        ''' inner list is kept.
        ''' </summary>
        Private Sub ChargeAcusticos(XMLFile As String)
            ' lee un fichero XML y carga su contenido en un objeto Itinerarios de modelo
            Using XMLSR As StreamReader = New StreamReader(_XMLService.loadXML(XMLFile))
                Dim obXML As New XmlSerializer(GetType(D601AcusticosDTO(Of D601AcusticoDTO)))
                Dim D601s As D601AcusticosDTO(Of D601AcusticoDTO) = obXML.Deserialize(XMLSR)
                _D601Acusticos = D601s.D601AcusticosList
            End Using
        End Sub

        ''' <summary>
        ''' Returns the single acoustic row matching NL, number of outlets and outlet diameter.
        ''' Single throws on zero or several matches, and the Catch turns that into Nothing.
        ''' </summary>
        Private Function getAcustico(NL As String, bocas As Integer, diametro As Integer) As D601AcusticoDTO
            Try
                ' And evaluates all three comparisons without short-circuiting. A row whose NL is
                ' Nothing throws here and makes the result Nothing.
                Dim elAcu = (From acu In _D601Acusticos Where acu.NL.Equals(NL) And acu.Nbocas.Equals(bocas) And acu.Dboca.Equals(diametro)).Single
                Return elAcu

            Catch ex As Exception
                Return Nothing

            End Try
        End Function

#End Region

#Region "Funciones de la bateria"

        Private Sub ChargeBaterias(XMLFile As String)
            ' lee un fichero XML y carga su contenido en un objeto Itinerarios de modelo
            Using XMLSR As StreamReader = New StreamReader(_XMLService.loadXML(XMLFile))
                Dim obXML As New XmlSerializer(GetType(D601BateriasDTO(Of D601BateriaDTO)))
                Dim Itns As D601BateriasDTO(Of D601BateriaDTO) = obXML.Deserialize(XMLSR)
                _D601Baterias = Itns.D601BateriasList
            End Using
        End Sub

        ''' <summary>
        ''' Returns the battery row for a tube count and a mode ("FRIO" or "CALOR"). It returns
        ''' Nothing when there is no unique match.
        ''' </summary>
        Private Function getBateria(tubos As Integer, modo As String) As D601BateriaDTO
            Try
                Dim laBat = (From ba In _D601Baterias Where ba.TUBOS.Equals(tubos) And ba.MODO.Equals(modo)).Single
                Return laBat

            Catch ex As Exception
                Return Nothing

            End Try
        End Function

#End Region

#Region "Equipos"

        Private Sub ChargeEquipos(XMLFile As String)
            ' lee un fichero XML y carga su contenido en un objeto Itinerarios de modelo
            Using XMLSR As StreamReader = New StreamReader(_XMLService.loadXML(XMLFile))
                Dim obXML As New XmlSerializer(GetType(D601EquiposDTO(Of D601EquipoDTO)))
                Dim Eqps As D601EquiposDTO(Of D601EquipoDTO) = obXML.Deserialize(XMLSR)
                _D601Equipos = Eqps.D601EquiposList
            End Using
        End Sub

        ''' <summary>
        ''' Finds the single equipment row for an NL. Duplicates or absence give Nothing.
        ''' </summary>
        Private Function getEquipo(NL As String) As D601EquipoDTO
            Try
                Dim lEq = (From eq In _D601Equipos Where eq.NL.Equals(NL)).Single
                Return lEq

            Catch ex As Exception
                Return Nothing

            End Try
        End Function

#End Region

#Region "Modelos"

        ' ******************************************************************************************
        Private Sub ChargeModelos(XMLFile As String)
            ' lee un fichero XML y carga su contenido en un objeto Itinerarios de modelo
            Using XMLSR As StreamReader = New StreamReader(_XMLService.loadXML(XMLFile))
                Dim obXML As New XmlSerializer(GetType(D601ModelosDTO(Of D601ModeloDTO)))
                Dim D601s As D601ModelosDTO(Of D601ModeloDTO) = obXML.Deserialize(XMLSR)
                _D601Modelos = D601s.D601ModelosList
            End Using
        End Sub

        ''' <summary>
        ''' Builds a predicate step by step and applies it to the model catalogue. Modelo, Ranuras
        ''' and Bocas must match exactly. The tobera, NL and diameter filters are optional and
        ''' depend on the sentinel values checked below. Any exception returns Nothing.
        ''' </summary>
        Private Function miPatron(params As D601ModelosParamsDTO) As List(Of D601ModeloDTO) Implements ID601Service.miPatron
            Try
                Dim q As New List(Of D601ModeloDTO)
                ' The predicate starts from True so that each later And only narrows the set.
                Dim predicate = PredicateBuilder.True(Of D601ModeloDTO)()
                predicate = predicate.And(Function(s) s.Modelo.Equals(params.Modelo) And s.Ranuras.Equals(params.Ranuras) And s.Bocas.Equals(params.Bocas))

                ' A tobera of "*" disables the tobera filter.
                If Not params.Tobera.Equals("*") Then
                    predicate = predicate.And(Function(s) s.Tobera.Equals(params.Tobera))
                End If

                ' An NL of "00" disables the NL filter. Otherwise ">" and "<" are inclusive (>=
                ' and <=), and any other comparator means equality.
                If Not params.NL.Equals("00") Then
                    Select Case params.ComparadorLongitud
                        Case ">"
                            predicate = predicate.And(Function(s) s.NL >= params.NL)
                        Case "<"
                            predicate = predicate.And(Function(s) s.NL <= params.NL)
                        Case Else
                            predicate = predicate.And(Function(s) s.NL = params.NL)
                    End Select
                End If

                ' A diameter of 0 or less disables the diameter filter, with the same inclusive
                ' comparator rules as NL.
                If params.Diametro > 0 Then
                    Select Case params.ComparadorDiametro
                        Case ">"
                            predicate = predicate.And(Function(s) s.Diametro >= params.Diametro)
                        Case "<"
                            predicate = predicate.And(Function(s) s.Diametro <= params.Diametro)
                        Case Else
                            predicate = predicate.And(Function(s) s.Diametro = params.Diametro)
                    End Select
                End If

                Dim D601s = _D601Modelos.AsQueryable.Where(predicate)

                ' Every match already shares params.Modelo, and LINQ ordering is stable, so this
                ' sort keeps the catalogue order.
                q = (From t In D601s Order By t.Modelo).ToList

                Return q

            Catch ex As Exception
                Return Nothing

            End Try

        End Function

        ' ******************************************************************************************
        Public Sub calculoD601(ByRef D601 As D601DTO, D601Equipo As D601EquipoDTO, D601BateriaFrio As D601BateriaDTO,
               D601BateriaCalor As D601BateriaDTO, D601Acustico As D601AcusticoDTO)

            ' Runs in three stages: complete the PS/VZU/opening triple, compute the water side
            ' according to Uso, then compute sound and outlet speed and filter. Any exception
            ' abandons the line without adding it.
            Try
                ' Each mode fills whichever value unD601 left open from the other two. All modes
                ' use TempMediaAguaFalsa of the cooling and heating room temperatures as the air
                ' temperature.
                Select Case Entrada
                    Case "*"
                        D601.VZU = VZUps(D601Equipo, D601.PS, D601.AJUSTETOBERA, TempMediaAguaFalsa(D601.TR_K, D601.TR_H))
                    Case "VP"
                        D601.PS = PSvzu(D601Equipo, D601.VZU, D601.AJUSTETOBERA, TempMediaAguaFalsa(D601.TR_K, D601.TR_H))
                    Case "PS"
                        D601.VZU = VZUps(D601Equipo, D601.PS, D601.AJUSTETOBERA, TempMediaAguaFalsa(D601.TR_K, D601.TR_H))
                    Case "%"
                        D601.VZU = VZUps(D601Equipo, D601.PS, D601.AJUSTETOBERA, TempMediaAguaFalsa(D601.TR_K, D601.TR_H))
                    Case "VPPS"
                        D601.AJUSTETOBERA = Apertura(D601Equipo, D601.PS, D601.VZU, TempMediaAguaFalsa(D601.TR_K, D601.TR_H))
                    Case "VP%"
                        D601.PS = PSvzu(D601Equipo, D601.VZU, D601.AJUSTETOBERA, TempMediaAguaFalsa(D601.TR_K, D601.TR_H))
                    Case "PS%"
                        D601.VZU = VZUps(D601Equipo, D601.PS, D601.AJUSTETOBERA, TempMediaAguaFalsa(D601.TR_K, D601.TR_H))
                End Select

                ' "R" computes only the cooling (_K) side and "C" only the heating (_H) side. Any
                ' other Uso computes both, cooling first, because the "AC" branch reuses the
                ' cooling water flow for heating.
                Select Case Uso
                    Case "R"
                        ' Si queremos calcular por flujo aplicamos la fórmula en cadena con los caudales de agua
                        If CalculoPor.Equals("flow") Then
                            ' calculamos el caudal en funcion del tw2
                            D601.QW_K = QWflow(D601.VW_K, D601.TR_K, D601.VZU, D601.TW1_K, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaFrio)
                            ' calculamos el tw2 para mostrar
                            D601.TW2_K = TW2(D601.QW_K, D601.VW_K, D601.TW1_K, "R")
                        Else
                            ' calculamos el caudal de agua para obtener el tw2
                            D601.VW_K = VWtw2(D601.TW2_K, D601.TR_K, D601.VZU, D601.TW1_K, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaFrio)
                            ' QWflow needs the water flow, so this runs after VWtw2 has found it
                            ' from the target leaving temperature.
                            D601.QW_K = QWflow(D601.VW_K, D601.TR_K, D601.VZU, D601.TW1_K, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaFrio)
                        End If

                        ' calculamos el caudal de agua condensada
                        D601.TL2_K = TL2(D601.QW_K, D601.VW_K, D601.TR_K, VI(D601.VZU, D601.AJUSTETOBERA), rhoLR(D601.TR_K, patm(D601.ALTITUD)), "R", D601.TP_K, D601.VZU)

                        ' QL depends only on air-side values, so it does not need the water flow
                        ' computed above.
                        D601.QL_K = QL(D601.TP_K, D601.VZU, D601.TR_K, VI(D601.VZU, D601.AJUSTETOBERA), rhoLR(D601.TR_K, patm(D601.ALTITUD)), "R")

                        ' calculamos el caudal total
                        D601.QT_K = D601.QW_K + D601.QL_K

                        ' calculamos el total de la pérdida de presión
                        D601.PAW_K = DELTAPW(D601BateriaFrio, D601.LONGITUD, D601.VW_K)
                    ' Mirrors the "R" branch with the heating inputs and the CALOR battery.
                    Case "C"
                        ' Si queremos calcular por flujo aplicamos la fórmula en cadena
                        If CalculoPor.Equals("flow") Then
                            ' calculamos el caudal en funcion del tw2
                            D601.QW_H = QWflow(D601.VW_H, D601.TR_H, D601.VZU, D601.TW1_H, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaCalor)
                            ' calculamos el tw2 para mostrar
                            D601.TW2_H = TW2(D601.QW_H, D601.VW_H, D601.TW1_H, "C")
                        Else
                            ' calculamos el caudal de agua para obtener el tw2
                            D601.VW_H = VWtw2(D601.TW2_H, D601.TR_H, D601.VZU, D601.TW1_H, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaCalor)
                            D601.QW_H = QWflow(D601.VW_H, D601.TR_H, D601.VZU, D601.TW1_H, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaCalor)
                        End If

                        ' calculamos el caudal de agua condensada
                        D601.TL2_H = TL2(D601.QW_H, D601.VW_H, D601.TR_H, VI(D601.VZU, D601.AJUSTETOBERA), rhoLR(D601.TR_H, patm(D601.ALTITUD)), "C", D601.TP_H, D601.VZU)

                        D601.QL_H = QL(D601.TP_H, D601.VZU, D601.TR_H, VI(D601.VZU, D601.AJUSTETOBERA), rhoLR(D601.TR_H, patm(D601.ALTITUD)), "C")

                        ' calculamos el caudal total
                        D601.QT_H = D601.QW_H + D601.QL_H

                        ' calculamos el total de la pérdida de presión
                        D601.PAW_H = DELTAPW(D601BateriaCalor, D601.LONGITUD, D601.VW_H)

                    ' Covers both-mode uses. In the "AC" case the heating side runs on the cooling
                    ' water flow instead of searching for a flow of its own.
                    Case Else
                        ' Si queremos calcular por flujo aplicamos la fórmula en cadena
                        If CalculoPor.Equals("flow") Then
                            ' calculamos el caudal en funcion del tw2
                            D601.QW_K = QWflow(D601.VW_K, D601.TR_K, D601.VZU, D601.TW1_K, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaFrio)
                            ' calculamos el tw2 para mostrar
                            D601.TW2_K = TW2(D601.QW_K, D601.VW_K, D601.TW1_K, "R")
                        Else
                            ' calculamos el caudal de agua para obtener el tw2
                            D601.VW_K = VWtw2(D601.TW2_K, D601.TR_K, D601.VZU, D601.TW1_K, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaFrio)
                            D601.QW_K = QWflow(D601.VW_K, D601.TR_K, D601.VZU, D601.TW1_K, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaFrio)
                        End If

                        ' calculamos el caudal de agua condensada
                        D601.TL2_K = TL2(D601.QW_K, D601.VW_K, D601.TR_K, VI(D601.VZU, D601.AJUSTETOBERA), rhoLR(D601.TR_K, patm(D601.ALTITUD)), "R", D601.TP_K, D601.VZU)

                        D601.QL_K = QL(D601.TP_K, D601.VZU, D601.TR_K, VI(D601.VZU, D601.AJUSTETOBERA), rhoLR(D601.TR_K, patm(D601.ALTITUD)), "R")

                        ' calculamos el caudal total
                        D601.QT_K = D601.QW_K + D601.QL_K

                        ' calculamos el total de la pérdida de presión
                        D601.PAW_K = DELTAPW(D601BateriaFrio, D601.LONGITUD, D601.VW_K)

                        ' Si el uso es aire acondicionado hay que mostrar el mismo caudal en frio y calor
                        If Uso = "AC" Then
                            ' This copy is why the condition below forces the flow branch for
                            ' "AC": the heating output is computed from the copied flow, not from
                            ' TW2_H.
                            D601.VW_H = D601.VW_K
                        End If

                        ' Si el calculo se hace por flujo ó el uso es AC
                        If CalculoPor.Equals("flow") Or Uso = "AC" Then
                            ' calculamos el caudal en funcion del tw2
                            D601.QW_H = QWflow(D601.VW_H, D601.TR_H, D601.VZU, D601.TW1_H, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaCalor)
                            ' calculamos el tw2 para mostrar
                            D601.TW2_H = TW2(D601.QW_H, D601.VW_H, D601.TW1_H, "C")
                        Else
                            ' calculamos el caudal de agua para obtener el tw2
                            D601.VW_H = VWtw2(D601.TW2_H, D601.TR_H, D601.VZU, D601.TW1_H, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaCalor)
                            D601.QW_H = QWflow(D601.VW_H, D601.TR_H, D601.VZU, D601.TW1_H, D601.AJUSTETOBERA, D601.ALTITUD, D601Equipo, D601BateriaCalor)
                        End If

                        ' calculamos el caudal de agua condensada
                        D601.TL2_H = TL2(D601.QW_H, D601.VW_H, D601.TR_H, VI(D601.VZU, D601.AJUSTETOBERA), rhoLR(D601.TR_H, patm(D601.ALTITUD)), "C", D601.TP_H, D601.VZU)

                        D601.QL_H = QL(D601.TP_H, D601.VZU, D601.TR_H, VI(D601.VZU, D601.AJUSTETOBERA), rhoLR(D601.TR_H, patm(D601.ALTITUD)), "C")

                        ' calculamos el caudal total
                        D601.QT_H = D601.QW_H + D601.QL_H

                        ' calculamos el total de la pérdida de presión
                        D601.PAW_H = DELTAPW(D601BateriaCalor, D601.LONGITUD, D601.VW_H)

                End Select


                ' calculo del LWA
                D601.LWA = LWA(D601Equipo, D601Acustico, D601.VZU, D601.AJUSTETOBERA)

                ' calcula la velocidad de la boca
                D601.VeBo = VelocidadAire(D601.VZU, D601.BOCAS, D601.BOCADIAMETRO)

                ' Code, text and the bypass flag are only produced for lines that pass the
                ' filters, so rejected lines cost no text lookups.
                If lineaValida(D601) Then
                    revisaVarDTO(D601)
                    revisaCodigoDTO(D601)

                    ' Calcular código y texto y guardarlos
                    D601.CODIGO = _D601Textos.creaCodigo(D601.CODIGODTO)
                    D601.TEXTO = _D601Textos.sacaTexto(D601.CODIGODTO)

                    ' Joins gama, model, impulsion ways and installation with hyphens. For
                    ' example, "G", "D601", "2" and "4" give "G-D601-2-4".
                    D601.CODIGOGRID = D601.GAMA + "-" + D601.MODELO + "-" + D601.CODIGODTO.ViasImpulsion + "-" + D601.CODIGODTO.Instalacion
                    ' Controlamos si la velocidad de la boca supera la velocidad crítica
                    If Not VelocidadBoca Then
                        ' VelocidadBoca works as a latch: this code only ever sets it to True. One
                        ' line whose outlet speed exceeds vL_critica marks the whole run.
                        If D601.VeBo > vL_critica Then
                            VelocidadBoca = True
                        End If
                    End If

                    ' Lines are appended in the order unD601 generates them, so the result follows
                    ' catalogue order and then the loop order of each mode.
                    _D601s.Add(D601)

                End If

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Computes the heat exchanged by the battery for a given water flow. It uses the
        ''' counterflow effectiveness-NTU form, with an NTU taken from the battery's m_NTU and n_NTU
        ''' fitted to the air mass velocity over the frontal area. Any exception returns 0.
        ''' </summary>
        Public Function QWflow(VW As Integer, TR As Double, VZU As Integer, TW1 As Double, porcentaje As Integer, altitud As Integer,
            D601Equipo As D601EquipoDTO, D601Bateria As D601BateriaDTO) As Double

            Try
                ' caudal nominar de la batería en l/s
                Dim QWn As Double
                ' area frontal de intercambio
                Dim A2F As Double
                ' caudal de aire interior (l/s)
                Dim VI_ As Double

                ' The frontal area is scaled from the equipment's LB through the W_b and A_pasoA_0
                ' factors.
                QWn = D601Equipo.LB * W_b
                A2F = A_pasoA_0 * QWn
                VI_ = VI(VZU, porcentaje)

                Dim rhoaire As Double = rhoLR(TR, patm(altitud))
                Dim rhoaguaT1_2 As Double = rho_0W
                Dim mpunto As Double
                Dim n_NTU As Double
                Dim C1 As Double
                Dim C2 As Double
                Dim C3 As Double
                Dim QW As Double

                ' C1 is the ratio of the air and water capacity rates. VW is divided by 1000
                ' before use, so its units differ from VI_ by that factor.
                C1 = rhoaire / rhoaguaT1_2 * VI_ / (VW / 1000) * cp_0L / cp_0W
                ' The air flow per second is divided by the area converted with 1e6, which gives
                ' the mass-velocity term that the NTU fit expects.
                mpunto = VI_ / 3600 / (A2F / 1000000.0)
                ' The NTU follows a power law, m·x^n, with both coefficients taken from the
                ' battery row.
                n_NTU = D601Bateria.m_NTU * mpunto ^ D601Bateria.n_NTU
                C2 = 1 - Math.Exp(-n_NTU * (1 - C1))
                C3 = 1 - C1 * Math.Exp(-n_NTU * (1 - C1))
                ' QW is the exchanged heat: effectiveness × air capacity rate × |TR − TW1|. Abs keeps
                ' the value positive for both cooling and heating; TW2 gives the direction from the
                ' mode.
                QW = C2 / C3 * rhoaire * VI_ / 3600 * cp_0L * Math.Abs(TR - TW1)

                Return QW

            Catch ex As Exception
                Return 0.0

            End Try

        End Function

        ''' <summary>
        ''' Finds the water flow whose computed leaving temperature comes within 0.1 of TW2_. It
        ''' halves the interval between a bound that starts at 240 (CALOR) or 400 (otherwise) and a
        ''' bound that starts at 1.
        ''' </summary>
        Public Function VWtw2(TW2_ As Double, TR As Double, VZU As Integer, TW1 As Double, porcentaje As Integer, altitud As Integer, D601Equipo As D601EquipoDTO, D601Bateria As D601BateriaDTO) As Double
            ' *********************************************************
            ' *** calculo del VW mediante el tw2
            ' *********************************************************
            Try
                ' valor del vw buscado
                Dim VWbuscado As Double = 0.0
                ' valor asignado a tw2
                Dim TW2valor As Double = 0.0
                ' valor maximo a calcular
                Dim VWmax As Double = If(D601Bateria.MODO.Equals("CALOR"), 240, 400)
                ' valor minimo a calcular
                Dim VWmin As Double = VWmax
                ' valor del vw medio
                Dim VWmedio As Double = 1
                ' Counts the probes. The sixteenth probe is the last allowed, and the next pass
                ' throws instead of looping on.
                Dim i As Integer = 0

                Do
                    If i <= 15 Then
                        i += 1
                    Else
                        Throw New Exception()
                    End If

                    ' Throws if the probe reaches the starting upper bound, which would mean the
                    ' search has stopped moving.
                    If VWmax = VWbuscado Then
                        Throw New Exception()
                    End If

                    ' The first probe with the FRIO bound is (400 + 1) / 2 = 200.5.
                    VWbuscado = (VWmin + VWmedio) / 2
                    ' The probe is passed to QWflow's Integer parameter, so 200.5 becomes 200 by
                    ' banker's rounding there, while TW2 receives the unrounded 200.5.
                    TW2valor = TW2(QWflow(VWbuscado, TR, VZU, TW1, porcentaje, altitud, D601Equipo, D601Bateria), VWbuscado, TW1, If(D601Bateria.MODO.Equals("CALOR"), "C", "R"))

                    ' The bound moves in the opposite direction for heating and cooling, because
                    ' more water raises the leaving temperature in one mode and lowers it in the
                    ' other.
                    If D601Bateria.MODO.Equals("CALOR") Then
                        If TW2valor < TW2_ Then
                            ' si el tw2 es menor que el buscado bajamos vwmax
                            VWmedio = VWbuscado
                        Else
                            ' si el tw2 es mayos que el buscado subimos vwmin
                            VWmin = VWbuscado
                        End If
                    Else
                        If TW2valor > TW2_ Then
                            VWmedio = VWbuscado
                        Else
                            VWmin = VWbuscado
                        End If
                    End If

                Loop While Math.Abs(TW2_ - TW2valor) > 0.1

                Return VWbuscado

            Catch ex As Exception
                Return "ERROR"

            End Try

        End Function

        ''' <summary>
        ''' The water pressure drop is a power law in the water flow. Both the coefficient and the
        ''' exponent depend on the battery length: the coefficient is linear in it and the exponent
        ''' cubic. With length 0 this reduces to cor1·VW^cor5.
        ''' </summary>
        Public Function DELTAPW(D601Bateria As D601BateriaDTO, longitud As Integer, VW As Integer) As Double

            Return (D601Bateria.cor0 * longitud + D601Bateria.cor1) * VW ^ (D601Bateria.cor2 * longitud ^ 3 + D601Bateria.cor3 * longitud ^ 2 + D601Bateria.cor4 * longitud + D601Bateria.cor5)
        End Function

        ''' <summary>
        ''' Calcula el LWA ponderado. Las correcciones de nivel las saca de los argumentos
        ''' </summary>
        ''' <param name="D601Equipo">EQUIPO DE CALCULO EQ</param>
        ''' <param name="D601Acustico">CORRECIONES ACUSTICAS</param>
        ''' <returns>LWA</returns>
        Public Function LWA(D601Equipo As D601EquipoDTO, D601Acustico As D601AcusticoDTO, VZU As Integer, ajustetobera As Integer) As Integer

            ' Variables
            Dim control As Double
            ' The ajustetobera percentage is scaled by 9/100 and turned into an opening size Ab,
            ' and then into a section Yo.
            Dim Ab As Double
            Dim Yo As Double
            Dim h0 As Double
            Dim LW As Double
            Dim m As Double

            Ab = (7.439490445859872 * ajustetobera / 100.0 * 9.0) ^ (1.0 / 2.0)
            Yo = (0.785 * Ab ^ 2)

            ' super-velocidad boca de aire
            control = VZU / 3600.0 / (2 * D601Equipo.N) / Yo * 1000000.0
            ' h0 never drops below h, which keeps the division below finite when the opening is
            ' small.
            h0 = Math.Max(h, ajustetobera / 100.0 * 9.0)

            ' The base level grows with the natural log of VZU/3.6. Its slope, L1, and its offset,
            ' L2, come from the acoustic row.
            LW = D601Acustico.L1 * Math.Log(VZU / 3.6) + D601Acustico.L2
            m = D601Acustico.m1 * VZU / 3.6 + D601Acustico.m2

            ' The speed penalty applies only above the critical outlet speed and only with a
            ' positive slope. Otherwise m is set to zero and the level is just the base plus the
            ' outlet corrections.
            If (control / h0 < vL_critica Or m < 0) Then m = 0.0

            ' Adds the three outlet corrections from the acoustic row. Assigning to the function
            ' name sets the Integer result, so the Double total is rounded here.
            LWA = LW + m * (control / h0 - vL_critica) + D601Acustico.DeltaBoca + D601Acustico.DeltaNbocas + D601Acustico.DeltaDbocas

            ' Sets a floor of 15 on the returned level.
            If LWA < 15 Then LWA = 15
            Return LWA

        End Function

#End Region

#Region "Conversiones"

        ''' <summary>
        ''' Derives the static pressure from the air flow and the opening. It turns VZU into an
        ''' outlet speed and divides that speed by a discharge coefficient Cd. Cd depends on the
        ''' Reynolds number at the room temperature TP and altitude. The result is rounded to
        ''' Integer on return.
        ''' </summary>
        Public Function PSvzu(D601Equipo As D601EquipoDTO, vzu As Integer, ajuste As Integer, TP As Double) As Integer
            Dim dP0 As Double
            Dim Ab As Double
            Dim Yo As Double
            Dim Lsu As Double
            Dim vo As Double
            Dim muaire As Double
            Dim Re As Double
            Dim Cd As Double
            Dim m As Double
            Dim rhoL As Double

            ' VB's / always yields a Double, so ajuste 50 gives 50 / 100 × 9 = 4.5, not 0.
            dP0 = (37.515923566878975 * ((ajuste / 100) * 9 + DELTAS_in)) ^ (1 / 2)
            Ab = (7.439490445859872 * ajuste / 100 * 9) ^ (1 / 2)
            Yo = (0.785 * Ab ^ 2)
            ' The outlet speed spreads VZU over 2·N outlets of section Yo. With ajuste 0, Yo is 0
            ' and this Double division gives Infinity instead of throwing.
            vo = vzu / 3600.0 / (2 * D601Equipo.N) / Yo * 1000000.0
            Lsu = Ab / dP0
            muaire = mu_0L * (((273.15 + TP) / 273.15) ^ (7 / 10))
            m = 2 * Yo / ((ajuste / 100) * 9 + h)
            rhoL = rhoLP(TP, patm(ALTITUD))
            Re = rhoL / muaire * m / 1000 * vo
            ' Cd falls below Cd_inf by a power-law term that shrinks as Re grows.
            Cd = Cd_inf - m_Cd * (1000000.0 * Lsu / Re) ^ (n_Cd)

            ' Dynamic pressure, ½·ρ·v², using the speed before discharge losses.
            Return (vo / Cd) ^ 2 * rhoL / 2
        End Function

        ''' <summary>
        ''' Inverse of PSvzu. It bisects on the outlet speed until the speed a given PS can produce
        ''' matches the probe, then converts that speed back into a flow.
        ''' </summary>
        Public Function VZUps(D601Equipo As D601EquipoDTO, ps As Integer, ajuste As Integer, TP As Double) As Integer

            ' calculamos el valor de la f(vzu) partiendo del PS

            Try
                Dim dP0 As Double
                Dim Ab As Double
                Dim Yo As Double
                Dim m As Double
                Dim Lsu As Double
                Dim muaire As Double
                Dim Re As Double
                Dim deltaP As Double
                Dim Cd As Double
                Dim vo As Double
                Dim rango_vz_max As Double
                Dim rango_vz_min As Double

                ' The same geometry as PSvzu. Because TP and ALTITUD are fixed, the density and
                ' viscosity stay constant over the whole search.
                dP0 = (37.515923566878975 * ((ajuste / 100 * 9) + DELTAS_in)) ^ (1 / 2)
                Ab = (7.439490445859872 * ajuste / 100 * 9) ^ (1 / 2)
                Yo = (0.785 * Ab ^ 2)
                m = 2 * Yo / ((ajuste / 100 * 9) + h)
                Lsu = Ab / dP0
                muaire = mu_0L * (((273.15 + TP) / 273.15) ^ (7 / 10))

                vo = 0.0
                deltaP = 0.0
                ' Bisection on the outlet air speed between 1 and 50; the first midpoint is 25.5.
                rango_vz_max = 50
                rango_vz_min = 1

                ' At most 15 probes are made. If no probe lands within 0.1, the last midpoint is
                ' returned anyway.
                For i As Integer = 1 To 15
                    ' calculamos la f(vzu)
                    deltaP = (rango_vz_max + rango_vz_min) / 2

                    ' Re is evaluated at the probe speed, so Cd changes with each probe.
                    Re = rhoLP(TP, patm(ALTITUD)) / muaire * m / 1000 * deltaP
                    vo = (Cd_inf - m_Cd * ((1000000 * Lsu / Re) ^ (n_Cd))) * (2 / rhoLP(TP, patm(ALTITUD)) * ps) ^ (1 / 2)

                    ' If the speed that PS can drive is above the probe, the answer lies higher
                    ' and the lower bound moves up.
                    If deltaP < vo Then
                        rango_vz_min = deltaP
                    Else
                        rango_vz_max = deltaP
                    End If

                    ' Si encontramos la solucion rompemos
                    If Not Math.Abs(vo - deltaP) > 0.1 Then Exit For
                Next

                ' Reverses the speed formula of PSvzu: speed × Yo × 2·N × 3.6 / 1000 equals VZU.
                ' The result is rounded to Integer.
                Return deltaP * Yo * 2 * D601Equipo.N * 3.6 / 1000

            Catch ex As Exception
                Return "ERROR"

            End Try

        End Function

        ''' <summary>
        ''' Bisects the opening percentage between 1 and 100. It looks for the point where the
        ''' outlet speed needed for vzu equals the speed that ps can drive at that opening, and
        ''' returns the last midpoint rounded to Integer.
        ''' </summary>
        Public Function Apertura(D601Equipo As D601EquipoDTO, ps As Integer, vzu As Integer, TP As Double) As Integer

            ' calculamos la f(vzu) partiendo del % apertura
            Try
                Dim deltaPi As Double
                Dim Vi As Double
                Dim deltaP As Double
                Dim juste_max As Double
                Dim juste_min As Double

                deltaPi = 0
                Vi = 0
                deltaP = 0
                juste_max = 100
                juste_min = 1

                ' Runs for i from 0 to 15, so at most 16 probes. The first probe is (100 + 1) / 2
                ' = 50.5.
                For i As Integer = 0 To 15
                    ' Throws if a probe lands exactly on 100.
                    If deltaP.Equals(100) Then
                        Throw New Exception()
                    End If

                    deltaP = (juste_max + juste_min) / 2
                    Dim deltaP0 As Double = (37.515923566878975 * ((deltaP / 100 * 9) + DELTAS_in)) ^ (1 / 2)
                    Dim Ab As Double = (7.439490445859872 * deltaP / 100 * 9) ^ (1 / 2)
                    Dim Yo As Double = (0.785 * Ab ^ 2)
                    Dim m As Double = 2 * Yo / ((deltaP / 100 * 9) + h)
                    ' Vi is the speed the flow needs through this trial opening. A smaller opening
                    ' gives a smaller Yo and therefore a higher Vi.
                    Vi = vzu / 3600.0 / (2 * D601Equipo.N) / Yo * 1000000.0
                    Dim Ls As Double = Ab / deltaP0
                    Dim muaire As Double = mu_0L * (((273.15 + TP) / 273.15) ^ (7 / 10))
                    Dim Re As Double = rhoLP(TP, patm(ALTITUD)) / muaire * m / 1000 * Vi
                    deltaPi = (Cd_inf - m_Cd * (1000000 * Ls / Re) ^ (n_Cd)) * (2 / rhoLP(TP, patm(ALTITUD)) * ps) ^ (1 / 2)

                    ' A needed speed above the achievable one means the opening is too small, so
                    ' the lower bound rises.
                    If Vi > deltaPi Then
                        juste_min = deltaP
                    Else
                        juste_max = deltaP
                    End If

                    If Not Math.Abs(deltaPi - Vi) > 0.1 Then Exit For
                Next

                Return deltaP

            Catch ex As Exception
                Return "ERROR"
            End Try

        End Function

#End Region

#Region "Filtros y validaciones"

        ''' <summary>
        ''' Rejects lines that fall outside the inherited limit arrays and filters. Index 0 of each
        ''' array is the minimum and index 1 the maximum. A filter value of 0 disables that filter,
        ''' and a water flow of 0 skips its range check.
        ''' </summary>
        Private Function lineaValida(D601 As D601DTO) As Boolean
            ' zona de filtros para retornar False si no la queremos sacar
            If D601.PS < PsLim(0) Or D601.PS > PsLim(1) Then Return False

            ' Both bounds are inclusive, so values equal to a limit pass.
            If D601.VZU < VLim(0) Or D601.VZU > VLim(1) Then Return False

            ' LWAfilter acts as a maximum sound level.
            If LWAfilter <> 0 AndAlso D601.LWA > LWAfilter Then Return False

            ' The QT filters are minimum outputs. Cooling is checked unless Uso is "C", and
            ' heating is checked unless it is "R".
            If Not D601.USO.Equals("C") AndAlso QT_Kfilter <> 0 AndAlso D601.QT_K < QT_Kfilter Then Return False

            If Not D601.USO.Equals("R") AndAlso QT_Hfilter <> 0 AndAlso D601.QT_H < QT_Hfilter Then Return False

            ' In single-mode uses the heating flow is also checked against the cooling flow
            ' limits, VW_KLim.
            If D601.USO.Equals("R") AndAlso D601.VW_K <> 0 AndAlso (D601.VW_K < VW_KLim(0) Or D601.VW_K > VW_KLim(1)) Then Return False

            If D601.USO.Equals("C") AndAlso D601.VW_H <> 0 AndAlso (D601.VW_H < VW_KLim(0) Or D601.VW_H > VW_KLim(1)) Then Return False

            ' Uses starting with "A" check the cooling flow first. "AC" checks the copied heating
            ' flow against VW_KLim. Any other "A" use checks the heating flow against VW_HLim,
            ' keyed by the first character of Instalacion.
            If D601.USO.StartsWith("A") Then
                If D601.VW_K <> 0 AndAlso (D601.VW_K < VW_KLim(0) Or D601.VW_K > VW_KLim(1)) Then
                    Return False
                Else
                    If D601.USO.Equals("AC") Then
                        If D601.VW_H <> 0 AndAlso (D601.VW_H < VW_KLim(0) Or D601.VW_H > VW_KLim(1)) Then
                            Return False
                        End If
                    Else
                        ' Substring throws if Instalacion is empty. The exception escapes into
                        ' calculoD601, which drops the line.
                        If D601.VW_H <> 0 AndAlso (D601.VW_H < VW_HLim(Instalacion.Substring(0, 1))(0) Or D601.VW_H > VW_HLim(Instalacion.Substring(0, 1))(1)) Then
                            Return False
                        End If
                    End If
                End If
            End If


            Return True
        End Function

        ''' <summary>
        ''' Syncs the per-line code object with the line's final NL, tobera and outlet diameter
        ''' before calculoD601 builds CODIGO and TEXTO from it. It must run after the line is
        ''' complete.
        ''' </summary>
        Public Sub revisaCodigoDTO(ByRef D601 As D601DTO)

            D601.CODIGODTO.NL = D601.NL
            D601.CODIGODTO.ModeloTobera = D601.MODELOTOBERA
            ' The limit result is zero-padded to four characters, so a value of 35 becomes "0035".
            D601.CODIGODTO.LG = _D601Limites.TieneLmin(D601.CODIGODTO).ToString.PadLeft(4, "0"c)
            ' Outlet diameters "98", "123" and "148" map to 1, 2 and 3. Any other string,
            ' including a numeric diameter not in this list, maps to 4.
            D601.CODIGODTO.BocaAire = If(D601.BOCADIAMETRO.Equals("98"), 1, If(D601.BOCADIAMETRO.Equals("123"), 2, If(D601.BOCADIAMETRO.Equals("148"), 3, 4)))

        End Sub

#End Region

    End Class

End Namespace
