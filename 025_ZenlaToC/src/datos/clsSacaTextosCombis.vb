' Returns the text rows for one language from the CombisTextos XML named by file. When the
' requested language has no rows, it falls back to English and then to German.
Imports ZenlaToC.gen

Namespace datos
Public Class clsSacaTextosCombis
    Protected miXml As New clsXml

    ''' <summary>
    ''' For example, idioma "FR" with no FR rows tries "EN" and then "DE". If all three are empty,
    ''' an empty table is returned rather than an error.
    ''' </summary>
    Public Function sacaTextos(ByVal file As String, ByVal idioma As String) As DataTable
        Try
            Dim tTextos As DataTable = TablaTextos(file, idioma)
            If tTextos.Rows.Count = 0 Then
                tTextos = TablaTextos(file, "EN")
            End If
            If tTextos.Rows.Count = 0 Then
                tTextos = TablaTextos(file, "DE")
            End If
            Return tTextos
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function TablaTextos(ByVal file As String, ByVal idioma As String) As DataTable
        Try
            ' Clone copies only the columns of the second table, giving an empty table for the
            ' matching rows. The next line reads the XML a second time to fetch those rows.
            Dim dtTextos As DataTable = miXml.leeXML(String.Format("ZenlaToC.CombisTextos{0}.xml", file), String.Format("ZenlaToC.CombisTextos{0}.xsd", file)).Tables(1).Clone
            For Each row As DataRow In miXml.leeXML(String.Format("ZenlaToC.CombisTextos{0}.xml", file), String.Format("ZenlaToC.CombisTextos{0}.xsd", file)).Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                ' ImportRow copies the row's values and row state into dtTextos without moving the
                ' row out of the source table.
                dtTextos.ImportRow(row)
            Next
            Return dtTextos
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
End Namespace
