' Returns data read from matching XML data and XSD schema resource names through one shared
' Gen.Xml reader. The sacaModelos and sacaCoe methods each return a full DataSet copy for one
' variant. The sacaTextos methods return only the rows of the second table that match a language
' code. Each method reads its own files, so calls need no set order, and every exception is
' rethrown to the caller.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml

Namespace datos
Public Class clsDatosBK


    ''' <summary>
    ''' Shared by every method; each call passes a data name with its schema name and uses the
    ''' result as a DataSet.
    ''' </summary>
    Protected miXml As New Gen.Xml

    ''' <summary>
    ''' Copy duplicates the structure and rows, so the caller can change the result without touching
    ''' the DataSet that leeXML returned.
    ''' </summary>
    Public Function sacaModelos() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasModelos.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasModelos.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same copy-and-return pattern as sacaModelos, applied to the BKAEN pair.
    ''' </summary>
    Public Function sacaModelosBKAEN() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasModelosBKAEN.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasModelosBKAEN.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same pattern, applied to the BKPEN pair.
    ''' </summary>
    Public Function sacaModelosBKPEN() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasModelosBKPEN.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasModelosBKPEN.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same pattern, applied to the BSKRPR pair.
    ''' </summary>
    Public Function sacaModelosBSKRPR() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasModelosBSKRPR.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasModelosBSKRPR.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same pattern, applied to the BSKRPREU pair.
    ''' </summary>
    Public Function sacaModelosBSKRPREU() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasModelosBSKRPREU.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasModelosBSKRPREU.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Copies every table of the base coefficient pair, not just one table.
    ''' </summary>
    Public Function sacaCoe() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasCoeBK.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasCoeBK.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reads a separate CoeBKnew pair, and no model or text method here matches it, so the caller
    ''' chooses between sacaCoe and sacaCoeNew.
    ''' </summary>
    Public Function sacaCoeNew() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasCoeBKnew.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasCoeBKnew.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Whole-DataSet copy of the BKAEN coefficient pair.
    ''' </summary>
    Public Function sacaCoeBKAEN() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasCoeBKAEN.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasCoeBKAEN.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Whole-DataSet copy of the BKPEN coefficient pair.
    ''' </summary>
    Public Function sacaCoeBKPEN() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasCoeBKPEN.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasCoeBKPEN.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Whole-DataSet copy of the BSKRPR coefficient pair.
    ''' </summary>
    Public Function sacaCoeBSKRPR() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasCoeBSKRPR.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasCoeBSKRPR.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Whole-DataSet copy of the BSKRPREU coefficient pair.
    ''' </summary>
    Public Function sacaCoeBSKRPREU() As DataSet
        Try
            Return miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasCoeBSKRPREU.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasCoeBSKRPREU.xsd").Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows of the second table (index 1) whose idioma column equals the given code. If
    ''' none match, the table is empty but keeps its columns.
    ''' </summary>
    Public Function sacaTextos(ByVal idioma As String) As DataTable
        Try
            ' Clone copies columns and constraints but no rows, which gives an empty target for
            ' ImportRow.
            Dim tablas As DataTable = miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasTextos.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasTextos.xsd").Tables(1).Clone
            ' Quotes are doubled to stay inside the literal, so "es" gives idioma = 'es' and a'b
            ' gives idioma = 'a''b'. The pair is read again here to get the rows.
            For Each fila As DataRow In miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasTextos.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasTextos.xsd").Tables(1).Select(String.Format("idioma = '{0}'", Replace(idioma, "'", "''")))
                ' ImportRow copies each row's values and row state into the clone and leaves the
                ' source table unchanged.
                tablas.ImportRow(fila)
            Next
            Return tablas
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same language filter as sacaTextos, applied to the BKAEN text pair.
    ''' </summary>
    Public Function sacaTextosBKAEN(ByVal idioma As String) As DataTable
        Try
            Dim tablas As DataTable = miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasTextosBKAEN.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasTextosBKAEN.xsd").Tables(1).Clone
            For Each fila As DataRow In miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasTextosBKAEN.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasTextosBKAEN.xsd").Tables(1).Select(String.Format("idioma = '{0}'", Replace(idioma, "'", "''")))
                tablas.ImportRow(fila)
            Next
            Return tablas
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same language filter, applied to the BKPEN text pair.
    ''' </summary>
    Public Function sacaTextosBKPEN(ByVal idioma As String) As DataTable
        Try
            Dim tablas As DataTable = miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasTextosBKPEN.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasTextosBKPEN.xsd").Tables(1).Clone
            For Each fila As DataRow In miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasTextosBKPEN.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasTextosBKPEN.xsd").Tables(1).Select(String.Format("idioma = '{0}'", Replace(idioma, "'", "''")))
                tablas.ImportRow(fila)
            Next
            Return tablas
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same language filter, applied to the BSKRPR text pair.
    ''' </summary>
    Public Function sacaTextosBSKRPR(ByVal idioma As String) As DataTable
        Try
            Dim tablas As DataTable = miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasTextosBSKRPR.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasTextosBSKRPR.xsd").Tables(1).Clone
            For Each fila As DataRow In miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasTextosBSKRPR.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasTextosBSKRPR.xsd").Tables(1).Select(String.Format("idioma = '{0}'", Replace(idioma, "'", "''")))
                tablas.ImportRow(fila)
            Next
            Return tablas
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same language filter, applied to the BSKRPREU text pair, and it returns an empty table with
    ''' the same columns when no row has that idioma.
    ''' </summary>
    Public Function sacaTextosBSKRPREU(ByVal idioma As String) As DataTable
        Try
            Dim tablas As DataTable = miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasTextosBSKRPREU.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasTextosBSKRPREU.xsd").Tables(1).Clone
            For Each fila As DataRow In miXml.leeXML("BELVOVIA.Calculators.SoldeVo.CompuertasTextosBSKRPREU.xml", "BELVOVIA.Calculators.SoldeVo.CompuertasTextosBSKRPREU.xsd").Tables(1).Select(String.Format("idioma = '{0}'", Replace(idioma, "'", "''")))
                tablas.ImportRow(fila)
            Next
            Return tablas
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
End namespace
