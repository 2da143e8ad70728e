' Loads data sets embedded in the assembly through gen.clsXml.leeXML, which reads a named XML
' resource against its named schema into a new DataSet. clsCamposFuncion keeps, in its datos
' table, the rows of the second table of the campofuncion resource whose Id matches the one given
' to its constructor. clsDatosBK hands out whole copies of the model and coefficient data sets,
' one method per resource pair, and language-filtered text tables built the same way as
' clsCamposFuncion. Each call rereads its resource, so results share no state between calls.
Namespace datos

    Public Class clsCamposFuncion

        ''' <summary>
        ''' Starts as an empty table and is replaced by the constructor with a schema-only clone of
        ''' the resource table, then filled with the matching rows.
        ''' </summary>
        Public datos As New DataTable
        '''' Permite acceder a los datos de funciones
        Protected miXml As New gen.clsXml

        ''' <summary>
        ''' Sacamos la info de un id especifico
        ''' </summary>
        ''' <param name="id">Identificador de la función</param>
        ''' <remarks></remarks>
        Sub New(id As String)
            ' The resource is read twice: once so Clone can copy the structure of Tables(1)
            ' without its rows, and once to Select the rows whose Id column equals id; an id with
            ' no match leaves datos empty but with its columns.
            Try
                ' Sacamos todos 
                datos = miXml.leeXML("SoldeVo.campofuncion.xml", "SoldeVo.campofuncion.xsd").Tables(1).Clone

                Dim todosDatos() As DataRow
                ' Filtramos
                todosDatos = miXml.leeXML("SoldeVo.campofuncion.xml", "SoldeVo.campofuncion.xsd").Tables(1).Select("Id = '" + id + "'")
                '' ahora los metemos en la tabla
                For Each fila As DataRow In todosDatos
                    ' ImportRow copies each selected row into datos, which the Select result
                    ' cannot join directly since those rows belong to another table.
                    datos.ImportRow(fila)
                Next
            Catch ex As Exception
                Throw ex
            End Try
        End Sub


    End Class


    ''' <summary>
    ''' Información que interesa de las bases de datos 
    ''' </summary>
    Public Class clsDatosBK
        ''' <summary>
        ''' Shared by every method below; each of them calls leeXML afresh, so nothing read earlier
        ''' is cached here.
        ''' </summary>
        Protected miXml As New gen.clsXml

        ''' <summary>
        ''' Returns a Copy of the freshly read DataSet, structure and rows, so the caller may edit
        ''' it freely.
        ''' </summary>
        Public Function sacaModelos() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasModelos.xml", "SoldeVo.CompuertasModelos.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Same pattern as sacaModelos, reading the CompuertasModelosBKAEN resource and its schema.
        ''' </summary>
        Public Function sacaModelosBKAEN() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasModelosBKAEN.xml", "SoldeVo.CompuertasModelosBKAEN.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Same pattern, for the BKPEN model resource.
        ''' </summary>
        Public Function sacaModelosBKPEN() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasModelosBKPEN.xml", "SoldeVo.CompuertasModelosBKPEN.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Same pattern, for the BSKRPR model resource.
        ''' </summary>
        Public Function sacaModelosBSKRPR() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasModelosBSKRPR.xml", "SoldeVo.CompuertasModelosBSKRPR.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function


        ''' <summary>
        ''' Same pattern, for the BSKRPREU model resource; the XML and XSD names must match embedded
        ''' resource names exactly, including the SoldeVo prefix.
        ''' </summary>
        Public Function sacaModelosBSKRPREU() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasModelosBSKRPREU.xml", "SoldeVo.CompuertasModelosBSKRPREU.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Whole coefficient data set, copied as in sacaModelos.
        ''' </summary>
        Public Function sacaCoe() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasCoeBK.xml", "SoldeVo.CompuertasCoeBK.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Coefficients from the CompuertasCoeBKnew resource pair, returned as an independent copy.
        ''' </summary>
        Public Function sacaCoeNew() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasCoeBKnew.xml", "SoldeVo.CompuertasCoeBKnew.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' BKAEN coefficients, same copy pattern.
        ''' </summary>
        Public Function sacaCoeBKAEN() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasCoeBKAEN.xml", "SoldeVo.CompuertasCoeBKAEN.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' BKPEN coefficients, same copy pattern.
        ''' </summary>
        Public Function sacaCoeBKPEN() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasCoeBKPEN.xml", "SoldeVo.CompuertasCoeBKPEN.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' BSKRPR coefficients, same copy pattern.
        ''' </summary>
        Public Function sacaCoeBSKRPR() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasCoeBSKRPR.xml", "SoldeVo.CompuertasCoeBSKRPR.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' BSKRPREU coefficients, same copy pattern.
        ''' </summary>
        Public Function sacaCoeBSKRPREU() As DataSet
            Try
                Return miXml.leeXML("SoldeVo.CompuertasCoeBSKRPREU.xml", "SoldeVo.CompuertasCoeBSKRPREU.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Builds a table with the columns of the second table in CompuertasTextos and only the
        ''' rows whose idioma column equals idioma, read through two separate leeXML calls like the
        ''' clsCamposFuncion constructor; an unknown language yields an empty table that still has
        ''' every column.
        ''' </summary>
        Function sacaTextos(ByVal idioma As String) As DataTable

            Try
                ' Sacamos todos
                Dim tex As DataTable = miXml.leeXML("SoldeVo.CompuertasTextos.xml", "SoldeVo.CompuertasTextos.xsd").Tables(1).Clone

                Dim todosDatos() As DataRow
                ' Filtramos
                todosDatos = miXml.leeXML("SoldeVo.CompuertasTextos.xml", "SoldeVo.CompuertasTextos.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                '' ahora los metemos en la tabla
                For Each fila As DataRow In todosDatos
                    ' ImportRow copies the rows across, since they belong to a different table
                    ' instance.
                    tex.ImportRow(fila)
                Next

                Return tex
            Catch ex As Exception
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Same language filter as sacaTextos, over the CompuertasTextosBKAEN resource.
        ''' </summary>
        Function sacaTextosBKAEN(ByVal idioma As String) As DataTable

            Try
                ' Sacamos todos
                Dim tex As DataTable = miXml.leeXML("SoldeVo.CompuertasTextosBKAEN.xml", "SoldeVo.CompuertasTextosBKAEN.xsd").Tables(1).Clone

                Dim todosDatos() As DataRow
                ' Filtramos
                todosDatos = miXml.leeXML("SoldeVo.CompuertasTextosBKAEN.xml", "SoldeVo.CompuertasTextosBKAEN.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                '' ahora los metemos en la tabla
                For Each fila As DataRow In todosDatos
                    tex.ImportRow(fila)
                Next

                Return tex
            Catch ex As Exception
                Throw ex
            End Try

        End Function
        ''' <summary>
        ''' Same language filter, over the BKPEN texts.
        ''' </summary>
        Function sacaTextosBKPEN(ByVal idioma As String) As DataTable

            Try
                ' Sacamos todos
                Dim tex As DataTable = miXml.leeXML("SoldeVo.CompuertasTextosBKPEN.xml", "SoldeVo.CompuertasTextosBKPEN.xsd").Tables(1).Clone

                Dim todosDatos() As DataRow
                ' Filtramos
                todosDatos = miXml.leeXML("SoldeVo.CompuertasTextosBKPEN.xml", "SoldeVo.CompuertasTextosBKPEN.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                '' ahora los metemos en la tabla
                For Each fila As DataRow In todosDatos
                    tex.ImportRow(fila)
                Next

                Return tex
            Catch ex As Exception
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Same language filter, over the BSKRPR texts.
        ''' </summary>
        Function sacaTextosBSKRPR(ByVal idioma As String) As DataTable

            Try
                ' Sacamos todos
                Dim tex As DataTable = miXml.leeXML("SoldeVo.CompuertasTextosBSKRPR.xml", "SoldeVo.CompuertasTextosBSKRPR.xsd").Tables(1).Clone

                Dim todosDatos() As DataRow
                ' Filtramos
                todosDatos = miXml.leeXML("SoldeVo.CompuertasTextosBSKRPR.xml", "SoldeVo.CompuertasTextosBSKRPR.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                '' ahora los metemos en la tabla
                For Each fila As DataRow In todosDatos
                    tex.ImportRow(fila)
                Next

                Return tex
            Catch ex As Exception
                Throw ex
            End Try

        End Function
        ''' <summary>
        ''' Same language filter, over the BSKRPREU texts; callers get a new table on each call.
        ''' </summary>
        Function sacaTextosBSKRPREU(ByVal idioma As String) As DataTable

            Try
                ' Sacamos todos
                Dim tex As DataTable = miXml.leeXML("SoldeVo.CompuertasTextosBSKRPREU.xml", "SoldeVo.CompuertasTextosBSKRPREU.xsd").Tables(1).Clone

                Dim todosDatos() As DataRow
                ' Filtramos
                todosDatos = miXml.leeXML("SoldeVo.CompuertasTextosBSKRPREU.xml", "SoldeVo.CompuertasTextosBSKRPREU.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                '' ahora los metemos en la tabla
                For Each fila As DataRow In todosDatos
                    tex.ImportRow(fila)
                Next

                Return tex
            Catch ex As Exception
                Throw ex
            End Try

        End Function
    End Class


End Namespace
