' Extends clsSacaDatosRejillas with sacaCoeB, which returns a copy of a fixed coefficient DataSet
' regardless of the file name given to the constructor.
Imports ZenlaTo.gen

Namespace datos
    Public Class clsSacaDatosDBBRR
        Inherits clsSacaDatosRejillas

        Public Sub New(ByVal file As String)
            MyBase.new(file)
        End Sub

        Public Function sacaCoeB() As DataSet
            Try
                Return miXml.leeXML("ZenlaTo.RejillasCoeBDBBRR.xml", "ZenlaTo.RejillasCoeBDBBRR.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class
End Namespace
