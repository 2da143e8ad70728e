Imports System.IO
Imports System.Reflection

Namespace gen
Public Class Xml

    Function leeXML(fichero As String, esquema As String) As DataSet
        Try

            '    *** Fichero embebido en el assembly ***
            Dim miAssembly As Reflection.Assembly = Assembly.GetExecutingAssembly()
            ' Both arguments are manifest resource names in this assembly; if one is missing, the
            ' null stream makes the StreamReader constructor throw, and the catch rethrows it.
            Using datos As New StreamReader(miAssembly.GetManifestResourceStream(fichero))
            Using estructura As New StreamReader(miAssembly.GetManifestResourceStream(esquema))

            Dim ds As New DataSet
            ' Loading the schema before the data makes ReadXml fill the tables and column types it
            ' defines instead of inferring them from the XML.
            ds.ReadXmlSchema(estructura)
            ds.ReadXml(datos)

            Return ds
            End Using
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
End Namespace
