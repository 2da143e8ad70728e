' Loads a DataSet from two resources embedded in the running assembly, taking first an XSD schema
' and then XML data. Reading the schema first lets the schema define the tables and column types
' before the data rows arrive.
Imports System.Math
Imports System.Xml

Namespace gen

    Public Class Xml

#Region "Variables"

#End Region

#Region "Constantes"

#End Region

#Region "Funciones y Métodos Públicos"

        Public Function leeXML(ByVal fichero As String, ByVal esquema As String) As DataSet
            Try
                Dim myAssembly = System.Reflection.Assembly.GetExecutingAssembly()

                ' Both arguments are manifest resource names, and a name that is not found gives
                ' no stream.
                Using myStream = myAssembly.GetManifestResourceStream(fichero), myStream1 = myAssembly.GetManifestResourceStream(esquema)

                    ' declaramos el lector, fichero, y el datset
                    Using paramXmlr As New IO.StreamReader(myStream), paramXsd As New IO.StreamReader(myStream1)

                        ' creamos el dataset y leemos el fichero
                        Dim resultados As New DataSet
                        ' The schema must be read before ReadXml so that the data fits the
                        ' declared structure.
                        resultados.ReadXmlSchema(paramXsd)
                        resultados.ReadXml(paramXmlr)

                        Return resultados
                    End Using
                End Using

            Catch ex As Exception
                ' Rethrows, so callers see any failure while reading or parsing.
                Throw ex
            End Try

        End Function

#End Region

    End Class

End Namespace
