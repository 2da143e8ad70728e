Imports System.IO
Imports System.Xml
Imports System.Reflection
Imports System.Reflection.Assembly

Namespace gen
Public Class Xml
    ''' <summary>
    ''' Resource names must include the root namespace. A missing name gives a null stream, and the
    ''' StreamReader then throws.
    ''' </summary>
    Function leeXML(fichero As String, esquema As String) As DataSet
        Try
            ' The schema is read before the data so that columns take its declared types rather
            ' than inferred strings.
            Dim corriente As Assembly = Assembly.GetExecutingAssembly()
            'Leemos los datos del resource
            Using ficheroXml As StreamReader = New StreamReader(corriente.GetManifestResourceStream(fichero))
            'Leemos el esquema del fichero xml
            Using esquemaXml As StreamReader = New StreamReader(corriente.GetManifestResourceStream(esquema))
            'Creamos un contenedor para pasar los datos
            Dim data As New DataSet
            'Leemos el esquema
            data.ReadXmlSchema(esquemaXml)
            'Leemos los datos
            data.ReadXml(ficheroXml)
            'Devolvemos el contenedor relleno listo para utilizar
            leeXML = data
            End Using
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
End Namespace
