' Loads an XML resource embedded in the executing assembly into a DataSet. It reads the embedded
' XSD first, so table layout and column types come from the schema instead of being inferred from
' the data.
Imports System.IO
Imports System.Reflection

Namespace gen
  Public Class Xml
    Public Function leeXML(ByVal fichero As String, ByVal esquema As String) As DataSet
      Dim datos As DataSet
      Dim reader As StreamReader = Nothing
      Dim schema As StreamReader = Nothing
      Dim assembly As Assembly

      Try
        assembly = System.Reflection.Assembly.GetExecutingAssembly()
        reader = New StreamReader(assembly.GetManifestResourceStream(fichero))
        schema = New StreamReader(assembly.GetManifestResourceStream(esquema))

        datos = New DataSet
        datos.ReadXmlSchema(schema)
        datos.ReadXml(reader)


      Catch ex As Exception
        Throw ex
      Finally
        ' Both readers are closed whether or not loading failed.
        If reader IsNot Nothing Then reader.Close()
        If schema IsNot Nothing Then schema.Close()
      End Try

      Return datos
    End Function
  End Class
End Namespace
