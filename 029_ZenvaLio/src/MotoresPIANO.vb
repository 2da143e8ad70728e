' Loads a motor catalogue by deserializing XML from the named resource once at construction, then
' answers queries against that list. Selection builds a predicate over the caller's models, takes
' their distinct REGLER codes, appends fixed extra codes, and returns the catalogue motors whose
' Regler is among them, ordered by Id. Lookup by Id and by an arbitrary filter read the same
' loaded list. Failures during selection or Id lookup return Nothing instead of throwing.
Imports System.IO
Imports System.Linq.Expressions
Imports System.Xml.Serialization
Imports BELVOVIA.Luft.Infrastructure.Linq.PredicateBuilder
Imports ZenvaLio.Reguladores
Imports ZenvaLio.Reguladores.Core
Imports ZenvaLio.Reguladores.Motores.DTOs

Public Class MotoresPIANO
    Implements IMotoresPIANO

    Protected _XMLService As IXMLService = New XMLService
    Protected _Motores As List(Of MotoresPIANODTO)
    Public ReadOnly Property Motores As List(Of MotoresPIANODTO) Implements IMotoresPIANO.Motores
        Get
            ' ToList hands back a new list, so callers cannot add or remove catalogue entries,
            ' though the DTO objects are shared.
            Return _Motores.ToList
        End Get
    End Property

#Region "Constructors"
    Public Sub New()
        Using reader As StreamReader = New StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresMotoresPIANO.xml"))
            Dim ser As XmlSerializer = New XmlSerializer(GetType(MotoresPIANODeserializerDTO(Of MotoresPIANODTO)))
            _Motores = DirectCast(ser.Deserialize(reader), MotoresPIANODeserializerDTO(Of MotoresPIANODTO)).Motores
        End Using
    End Sub
#End Region

#Region "Utils"
    Private Function CalculaMotores(params As MotoresParamsDTO(Of ModelosPIANODTO)) As List(Of MotoresPIANODTO)
        Try
            Dim reglagem As Integer()
            Dim idMotores As New List(Of MotoresPIANODTO)
            Dim par As Expression(Of Func(Of ModelosPIANODTO, Boolean)) = [True](Of ModelosPIANODTO)()
            ' Only models with a positive REGLER contribute codes.
            par = par.And(Function(s) s.REGLER > 0)
            If params.NW > 0 Then
                Select Case params.ComparadorNW
                    Case ">"
                        ' Both ">" and "<" are inclusive, so NW 50 with ">" keeps models whose NW
                        ' is 50 or more. Any other comparator string means equality. A
                        ' non-positive NW skips the NW filter entirely.
                        par = par.And(Function(s) s.NW >= params.NW)
                    Case "<"
                        par = par.And(Function(s) s.NW <= params.NW)
                    Case Else
                        par = par.And(Function(s) s.NW = params.NW)
                End Select
            End If

            reglagem = params.Modelos.AsQueryable.Where(par).[Select](Function(t) t.REGLER).Distinct().ToArray()

            ' ReDim Preserve grows the array by one slot. Code 11 is always appended, and 99 is
            ' added only when NW is 0, so distinct codes {3,5} with NW 0 become {3,5,11,99}.
            ReDim Preserve reglagem(reglagem.Count)
            reglagem(reglagem.Count - 1) = 11
            If params.NW = 0 Then
                ReDim Preserve reglagem(reglagem.Count)
                reglagem(reglagem.Count - 1) = 99
            End If
            If IsNothing(params.Vs) OrElse params.Vs > 0 Then
                ' vsMin is converted to Double here, so a non-numeric vsMin throws and the Catch
                ' returns Nothing.
                idMotores = Motores.Where(Function(w) reglagem.Contains(w.Regler) AndAlso Convert.ToDouble(w.vsMin) <= params.Vs).OrderBy(Function(z) z.Id).ToList()
            Else
                idMotores = Motores.Where(Function(w) reglagem.Contains(w.Regler)).OrderBy(Function(z) z.Id).ToList()
            End If
            Return idMotores
        Catch ex As Exception

        End Try
        Return Nothing
    End Function
#End Region

#Region "Main functions"
    Public Function sacaMotores(params As MotoresParamsDTO(Of ModelosPIANODTO)) As List(Of MotoresPIANODTO) Implements IMotoresPIANO.sacaMotores
        Try
            Return CalculaMotores(params)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

#Region "additional functions"
    Public Function sacaMotor(idMotor As String) As MotoresPIANODTO Implements IMotoresPIANO.sacaMotor
        Try
            ' Both Ids are trimmed and compared ignoring case. A null idMotor throws and yields
            ' Nothing.
            Return Me.GetSingle(Function(mo) mo.Id.Trim.Equals(idMotor.Trim, StringComparison.InvariantCultureIgnoreCase))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

    Public Function GetSingle(filter As Func(Of MotoresPIANODTO, Boolean)) As MotoresPIANODTO Implements IMotoresPIANO.GetSingle
        ' Returns the first match in load order, or Nothing when none matches.
        Return _Motores.FirstOrDefault(filter)
    End Function
End Class
