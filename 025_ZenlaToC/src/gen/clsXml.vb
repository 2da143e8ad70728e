' Reads an XML schema and data file, both embedded resources of the running assembly, into a new
' DataSet, rethrowing any failure.
Option Explicit On
Option Strict On
Imports System.IO

Namespace gen
Public Class clsXml
    Sub New()
        'constructor;nada
    End Sub
    Function leeXML(fichero As String, esquema As String) As System.Data.DataSet
        Try

            Dim myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

            Using fRead As New StreamReader(myAssembly.GetManifestResourceStream(fichero))
            Using esRead As New StreamReader(myAssembly.GetManifestResourceStream(esquema))


            Dim dIn As New DataSet
            ' Schema goes first so tables and column types exist before rows load.
            dIn.ReadXmlSchema(esRead)
            dIn.ReadXml(fRead)
            Return dIn
            End Using
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function


End Class
End Namespace
