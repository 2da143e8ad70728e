' Builds a DataSet from two embedded resources of the executing assembly, reading the schema
' before the data so the data gets the schema's column types.
Imports System.IO
Namespace gen
Public Class clsXml

    Public Function leeXML(fichero As String, esquema As String) As DataSet


        Try

            Dim dsp As Reflection.Assembly


            dsp = Reflection.Assembly.GetExecutingAssembly()

            ' A missing resource gives a null stream, and the StreamReader constructor rejects it
            ' with an exception.
            Using fxml As New StreamReader(dsp.GetManifestResourceStream(fichero))
            Using esq As New StreamReader(dsp.GetManifestResourceStream(esquema))

            Dim ds As New DataSet
            ds.ReadXmlSchema(esq)
            ds.ReadXml(fxml)
            Return ds
            End Using
            End Using
        Catch ex As Exception
            Throw ex

        End Try

    End Function
End Class
End Namespace
