Imports System.IO
Imports System.Reflection


Namespace gen

    Public Class clsXml
        '''' Funciones generales permite leer archivos xml y transformarlos en dataSet

        ''' <summary>
        ''' Leemos un fichero xml y su esquema
        ''' </summary>
        ''' <param name="fichero">CompuertasModelos/CompuertasTextos/...</param>
        ''' <param name="esquema">Esquema XMl</param>
        ''' <remarks></remarks>
        Public Function leeXML(ByVal fichero As String, ByVal esquema As String) As DataSet
            ' Resource names must match the embedded manifest names exactly. For a missing one,
            ' GetManifestResourceStream returns Nothing and the StreamReader constructor throws.
            Try


                'Obtenemos el ensamblado donde están los archivos xsd y xml
                Dim ensamblado As Assembly
                ' Resources are looked up in the assembly holding this class, not in the caller's.
                ensamblado = Assembly.GetExecutingAssembly()

                ' Definimos los stream de leidas de datos xml y el esquema
                Using dseEsou As New StreamReader(ensamblado.GetManifestResourceStream(fichero))
                Using ds1 As New StreamReader(ensamblado.GetManifestResourceStream(esquema))

                Dim dsPrincipal As New DataSet

                'Leemos el archivo xsd(esquema) y el xml a traves de los stream
                dsPrincipal.ReadXmlSchema(ds1)

                ' The schema is read first, so ReadXml loads data into its typed columns instead
                ' of inferring them.
                dsPrincipal.ReadXml(dseEsou)

                Return dsPrincipal
                End Using
                End Using
            Catch ex As Exception
                Throw ex
            End Try

        End Function

    End Class
End Namespace
