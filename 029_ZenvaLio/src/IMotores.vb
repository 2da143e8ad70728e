' Declares one motor lookup contract per family. Each exposes its whole motor list read-only, plus
' lookups by identifier string and by a caller-supplied predicate. The PIANO, VRAQ and VAQS
' contracts also filter motors through a parameter object typed by that family's model DTO. VRAR
' filters by two integers and an optional double instead. VLV, VAS, VRAPPS and VARS declare no
' list filter, so callers of those can only fetch the full list or a single motor.
Imports ZenvaLio.Reguladores.Motores.DTOs

Public Interface IMotoresPIANO
    ReadOnly Property Motores As List(Of MotoresPIANODTO)
    Function sacaMotores(params As MotoresParamsDTO(Of ZenvaLio.Reguladores.ModelosPIANODTO)) As List(Of MotoresPIANODTO)
    Function sacaMotor(idMotor As String) As MotoresPIANODTO
    ''' <summary>
    ''' GetSingle accepts any predicate over the family's DTO, so callers can match on fields other
    ''' than the identifier string that sacaMotor takes.
    ''' </summary>
    Function GetSingle(filter As Func(Of MotoresPIANODTO, Boolean)) As MotoresPIANODTO
End Interface

Public Interface IMotoresVRAQ
    ReadOnly Property Motores As List(Of MotoresVRAQDTO)
    Function sacaMotores(params As MotoresParamsDTO(Of ZenvaLio.Reguladores.ModelosVRAQDTO)) As List(Of MotoresVRAQDTO)
    Function sacaMotor(idMotor As String) As MotoresVRAQDTO
    Function GetSingle(filter As Func(Of MotoresVRAQDTO, Boolean)) As MotoresVRAQDTO

End Interface

Public Interface IMotoresVAQS
    ReadOnly Property Motores As List(Of MotoresVAQSDTO)
    Function sacaMotores(params As MotoresParamsDTO(Of ZenvaLio.Reguladores.ModelosVAQSDTO)) As List(Of MotoresVAQSDTO)
    Function sacaMotor(idMotor As String) As MotoresVAQSDTO
    Function GetSingle(filter As Func(Of MotoresVAQSDTO, Boolean)) As MotoresVAQSDTO

End Interface

Public Interface IMotoresVLV
    ReadOnly Property Motores As List(Of MotoresVLVDTO)
    Function sacaMotor(idMotor As String) As MotoresVLVDTO
    Function GetSingle(filter As Func(Of MotoresVLVDTO, Boolean)) As MotoresVLVDTO
End Interface

Public Interface IMotoresVAS
    ReadOnly Property Motores As List(Of MotoresVASDTO)
    Function sacaMotor(idMotor As String) As MotoresVASDTO
    Function GetSingle(filter As Func(Of MotoresVASDTO, Boolean)) As MotoresVASDTO
End Interface

Public Interface IMotoresVRAPPS
    ReadOnly Property Motores As List(Of MotoresVRAPPSDTO)
    Function sacaMotor(idMotor As String) As MotoresVRAPPSDTO
    Function GetSingle(filter As Func(Of MotoresVRAPPSDTO, Boolean)) As MotoresVRAPPSDTO
End Interface

Public Interface IMotoresVRAR
    ReadOnly Property Motores As List(Of MotoresVRARDTO)
    Function sacaMotor(idMotor As String) As MotoresVRARDTO
    Function GetSingle(filter As Func(Of MotoresVRARDTO, Boolean)) As MotoresVRARDTO
    ''' <summary>
    ''' When vs is omitted, callers pass zero as the third filter value.
    ''' </summary>
    Function sacaMotores(nw As Integer, nwx As Integer, Optional vs As Double = 0) As List(Of MotoresVRARDTO)
End Interface

Public Interface IMotoresVARS
    ReadOnly Property Motores As List(Of MotoresVARSDTO)
    Function sacaMotor(idMotor As String) As MotoresVARSDTO
    Function GetSingle(filter As Func(Of MotoresVARSDTO, Boolean)) As MotoresVARSDTO
End Interface
