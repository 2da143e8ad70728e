' Declares the 601 variant of the DISA service, using the same pattern of write-only inputs and
' read-back properties, with results returned as DISA601DTO items. Unlike IDISA it has no Lpa
' input. miVelocidad601 has no Lpa argument and accepts either a DataRow or a D601DTO.
' DISA601RowToD601DTO takes a DataRow and returns a D601DTO, which links the two forms.
Imports SelroLix.D601.Services
Imports SelroLix.D601
Imports System.Data

Namespace disa
''' <summary>
''' Implementations must also provide every member of ID601BaseServices.
''' </summary>
Public Interface IDISA601Service
    Inherits ID601BaseServices

    ReadOnly Property Mensaje As String

    ReadOnly Property Contador As Integer

    ReadOnly Property Total As Integer

    WriteOnly Property CalcPs As Boolean
    WriteOnly Property Modelo As String

    WriteOnly Property Uso As String

    WriteOnly Property Tubos As Integer

    WriteOnly Property Ranuras As Integer

    WriteOnly Property Toberas As String

    WriteOnly Property Longitud As Integer

    WriteOnly Property NW As String

    WriteOnly Property Conexiones As Integer

    WriteOnly Property Diametro As Integer

    WriteOnly Property LongitudX As Integer

    WriteOnly Property DiametroX As Integer

    WriteOnly Property Ps As Double

    WriteOnly Property V As Double

    WriteOnly Property T1_F As Double

    WriteOnly Property T2_F As Double

    WriteOnly Property ATW_F As Double

    WriteOnly Property TR_F As Double

    WriteOnly Property TW_F As Double
    WriteOnly Property VW_F As Double

    WriteOnly Property T1_C As Double

    WriteOnly Property T2_C As Double

    WriteOnly Property ATW_C As Double

    WriteOnly Property TR_C As Double

    WriteOnly Property TW_C As Double
    WriteOnly Property VW_C As Double

    WriteOnly Property X As Double

    WriteOnly Property Y As Double


    WriteOnly Property Lsu As Double

    WriteOnly Property Lamas As String

    WriteOnly Property Difusor As String

    WriteOnly Property ConAirePos As String

    WriteOnly Property ConAire As String

    WriteOnly Property ConAgua As String

    WriteOnly Property Remate As String

    WriteOnly Property Carcasa As String

    WriteOnly Property Opciones As String

    WriteOnly Property Bandeja As String

    ReadOnly Property getModelos() As System.Data.DataTable
    ReadOnly Property getDISA() As List(Of DISA601DTO)

    ''' <summary>
    ''' Unlike the write-only inputs above, NuevoCodigo, HR and ALTITUD can be read as well as set,
    ''' and HR and ALTITUD are Integers.
    ''' </summary>
    Property NuevoCodigo As String
    Property HR As Integer
    Property ALTITUD As Integer


    ''' <summary>
    ''' The two overloads differ only in their first argument; neither takes an Lpa value.
    ''' </summary>
    Sub miVelocidad601(l As DataRow, laX As Double, laY As Double, laLsu As Double)
    Sub miVelocidad601(D601 As D601DTO, laX As Double, laY As Double, laLsu As Double)

    Sub llenaModelos()

    ''' <summary>
    ''' Gives a row-based caller a D601DTO, the argument type of the second miVelocidad601 overload.
    ''' </summary>
    Function DISA601RowToD601DTO(ByVal l As DataRow) As D601.D601DTO

End Interface
End Namespace
