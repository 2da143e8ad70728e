Imports ZenlaToC.gen

Namespace Mino
Public Class clsSacaTextosMinos
    Protected miXml As New clsXml

    ''' <summary>
    ''' The texts of one mino family (MINODSA, MINODSX, MINOPAB) in one language, falling back to
    ''' "EN" when that language has none.
    ''' </summary>
    Public Function sacaTextos(ByVal file As String, ByVal idioma As String) As DataTable
        Try
            Dim tTextos As DataTable = TablaTextos(file, idioma)
            If tTextos.Rows.Count = 0 Then
                tTextos = TablaTextos(file, "EN")
            End If
            Return tTextos
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function TablaTextos(ByVal file As String, ByVal idioma As String) As DataTable
        Try
            Dim todos As DataTable = miXml.leeXML(String.Format("ZenlaToC.MinosTextos{0}.xml", file), String.Format("ZenlaToC.MinosTextos{0}.xsd", file)).Tables(1)
            Dim dtTextos As DataTable = todos.Clone
            For Each row As DataRow In todos.Select(String.Format("idioma = '{0}'", idioma))
                dtTextos.ImportRow(row)
            Next
            Return dtTextos
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
End Namespace
