Imports System.IO
Imports System.Reflection

Namespace gen
Public Class Xml

    Function leeXML(fichero As String, esquema As String) As DataSet
        Try
            Dim datos, estructura As StreamReader

            '    *** Fichero embebido en el assembly ***
            Dim miAssembly As Reflection.Assembly = Assembly.GetExecutingAssembly()
            datos = New StreamReader(miAssembly.GetManifestResourceStream(fichero))
            estructura = New StreamReader(miAssembly.GetManifestResourceStream(esquema))

            Dim ds As New DataSet
            ds.ReadXmlSchema(estructura)
            ds.ReadXml(datos)

            Return ds
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
End Namespace
