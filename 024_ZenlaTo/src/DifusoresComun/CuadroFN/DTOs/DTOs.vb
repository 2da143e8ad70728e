' Types for XML deserialization: a dataroot element holds repeated tbl_Campo_Funcion_Var elements,
' each read into a CuadroFnDto of four strings.
Imports System.Xml.Serialization


Namespace DifusoresComun.CuadroFN.DTOs
<XmlRoot("dataroot")>
Public Class CampoFuncionDTO(Of T As CuadroFnDto)

    <XmlElement("tbl_Campo_Funcion_Var", GetType(CuadroFnDto))>
    Public Property CuadroFn As List(Of CuadroFnDto)


End Class
Public Class CuadroFnDto
    Public Property id As String
    Public Property cuadro As String
    Public Property funcion As String
    Public Property vars As String

    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor to create instances.
    ''' </summary>
    Public Sub New()

    End Sub

End Class

End Namespace
