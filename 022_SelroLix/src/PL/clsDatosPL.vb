' Loads XML data through clsXml by passing a data file name and a schema name. One method returns
' the whole model dataset, and the other returns only the text rows of table 1 that match one
' language.
Imports System.Data
Imports SelroLix.gen
Imports System.Xml.Serialization
Imports system.io
Namespace PL
    Public Class clsDatosPL

#Region "ATRIBUTOS"
        Protected miXml As New clsXml
#End Region

#Region "METODOS"
        Public Function sacaModelos() As DataSet
            'Sacar un xml en vez de una tabla
            Try
                Dim miDataset As DataSet = miXml.leeXML("SelroLix.ModelosPL.xml", "SelroLix.ModelosPL.xsd")
                ' Copy hands back a duplicate, so callers' edits don't touch miDataset.
                Return miDataset.Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Try
                ' Clone keeps table 1's columns but no rows. The file is read again to select rows
                ' whose idioma matches, with null treated as empty and quotes doubled, so d'x is
                ' matched as 'd''x'.
                Dim dt As DataTable = miXml.leeXML("SelroLix.TextosPL.xml", "SelroLix.TextosPL.xsd").Tables(1).Clone
                'Filtramos
                Dim filas() As DataRow = miXml.leeXML("SelroLix.TextosPL.xml", "SelroLix.TextosPL.xsd").Tables(1).Select(String.Format("idioma = '{0}'", If(idioma, "").Replace("'", "''")))
                For Each f As DataRow In filas
                    dt.ImportRow(f)
                Next
                Return dt

            Catch ex As Exception
                Throw ex
            End Try
        End Function
#End Region

    End Class
End Namespace
