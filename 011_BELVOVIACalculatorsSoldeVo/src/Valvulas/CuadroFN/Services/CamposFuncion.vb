' Reads the embedded campofuncion XML/XSD pair through miXml.leeXML and uses its second table. It
' keeps only the rows whose Id matches the constructor argument, storing them both as DataRows in
' datos and as ObjCuadroFn pairs in cuadros.
Imports BELVOVIA.Calculators.SoldeVo.Valvulas.CuadroFN.DTOs
Imports BELVOVIA.Calculators.SoldeVo.gen

Namespace Valvulas.CuadroFN.Services
Public Class CamposFuncion
    Public datos As New DataTable
    Public cuadros As New List(Of ObjCuadroFn)()
    Protected miXml As New Xml
    Public Sub New(id As String)
        Try
            ' Clone copies the columns but no rows, so datos starts empty with the matching
            ' schema.
            datos = miXml.leeXML("BELVOVIA.Calculators.SoldeVo.campofuncion.xml", "BELVOVIA.Calculators.SoldeVo.campofuncion.xsd").Tables(1).Clone
            ' No matching Id leaves both datos and cuadros empty rather than raising an error.
            For Each lin As DataRow In miXml.leeXML("BELVOVIA.Calculators.SoldeVo.campofuncion.xml", "BELVOVIA.Calculators.SoldeVo.campofuncion.xsd").Tables(1).Select(String.Format("Id = '{0}'", id))
                datos.ImportRow(lin)
                cuadros.Add(
                                  New ObjCuadroFn() With {
                                      .CUADRO = lin("CUADRO"),
                                      .FUNCION = lin("FUNCION")
                                  }
                             )
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
End Namespace
