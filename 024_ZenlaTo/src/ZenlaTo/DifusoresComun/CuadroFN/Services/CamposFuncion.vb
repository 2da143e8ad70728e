' Reads the CampoFuncionVar XML once, in the constructor, into a list of CuadroFnDto. CuadroFn
' hands out copies of the list, and sacaCuadroFn filters it by id and variable.
Imports System.IO
Imports System.Xml.Serialization
Imports ZenlaTo.Difusores.Core
Imports ZenlaTo.DifusoresComun.CuadroFN.DTOs

Namespace ZenlaTo.DifusoresComun.CuadroFN.Services
    Public Class CamposFuncion
        Implements ICamposFuncion

        Protected _XMLService As IXMLService = New XMLService()

        Protected _CuadroFn As List(Of CuadroFnDto)
        Public ReadOnly Property CuadroFn As List(Of CuadroFnDto) Implements ICamposFuncion.CuadroFn
            Get
                ' ToList makes a new list on each call, so callers can't change the stored list.
                ' The entries themselves are shared.
                Return Me._CuadroFn.ToList()
            End Get
        End Property

        Public Sub New()
            Using reader = New StreamReader(_XMLService.loadXML("ZenlaTo.CampoFuncionVar.xml"))

                Dim serializer = New XmlSerializer(GetType(CampoFuncionDTO(Of CuadroFnDto)))
                _CuadroFn = CType(serializer.Deserialize(reader), CampoFuncionDTO(Of CuadroFnDto)).CuadroFn
            End Using
        End Sub

        Public Function sacaCuadroFn(id As String, vars As String) As List(Of CuadroFnDto) Implements ICamposFuncion.sacaCuadroFn

            Try
                ' Only the first comma-separated variable is compared, and entries whose vars is
                ' "*" match any variable. Any exception, such as vars being Nothing, returns
                ' Nothing.
                Dim misVars = vars.Split(","c)
                Dim cuadr = (From CF In Me._CuadroFn
                             Where CF.id = id And (CF.vars = "*" Or CF.vars = misVars(0))).ToList

                Return cuadr
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

    End Class
End Namespace
