' Keeps an in-memory table named REGULADORAS whose columns all hold text, so every value is stored
' as a string whatever its source type. The constructor fixes the column set once, and cargaUno
' then appends one row per call by copying across whichever columns its source row shares with
' that set. Each added row gets a running number and a padded code derived from it. getAlmacen
' hands the accumulated table to callers.
Imports belvovia.datos

Public Class clsVRAOLDlmacen
    ''' <summary>
    ''' Single error object reused by every failing cargaUno call to wrap exceptions that are not
    ''' already of this type.
    ''' </summary>
    Protected objError As New Excepcion.clsError
    Protected dtSilen As New DataTable
    ''' <summary>
    ''' Rebuilt in the constructor from the language passed in.
    ''' </summary>
    Protected miDic As New clases.clsDicio
    ''' <summary>
    ''' Returns the live table itself, so rows added later by cargaUno show up in a reference a
    ''' caller already holds.
    ''' </summary>
    Public ReadOnly Property getAlmacen As DataTable
        Get
            Return dtSilen
        End Get
    End Property
    Public Sub New(idioma As String)
        miDic = New clases.clsDicio(idioma, "")
        dtSilen.TableName = "REGULADORAS"
        With dtSilen.Columns
            .Add("ID", GetType(String))
            .Add("TIPO", GetType(String))
            .Add("MODELO", GetType(String))
            .Add("FORMA", GetType(String))
            .Add("CONSTRUCCION", GetType(String))
            .Add("JK", GetType(String))
            .Add("NW", GetType(String))
            .Add("D", GetType(String))
            .Add("B", GetType(String))
            .Add("H", GetType(String))
            .Add("RS", GetType(String))
            .Add("SD", GetType(String))
            .Add("LS", GetType(String))
            .Add("AREA", GetType(String))
            .Add("AP", GetType(String))
            .Add("VZU", GetType(String))
            .Add("VZU_BIS", GetType(String))
            .Add("Vs", GetType(String))
            .Add("VK", GetType(String))
            .Add("VK_BIS", GetType(String))
            .Add("LWAst", GetType(String))
            .Add("LWAst_BIS", GetType(String))
            .Add("LWAab", GetType(String))
            .Add("LWAab_BIS", GetType(String))
            .Add("PRECIO", GetType(String))
            .Add("PG", GetType(String))
            .Add("UNIDADES", GetType(String))
            .Add("VZUmin", GetType(String))
            .Add("VZUmax", GetType(String))
            .Add("AIRE", GetType(String))
            .Add("MOTOR", GetType(String))
            .Add("MOTORTEXTO", GetType(String))
            .Add("DS", GetType(String))
            .Add("ZSQ", GetType(String))
            .Add("FDS", GetType(String))
            .Add("EJECUCION", GetType(String))
            .Add("UNION", GetType(String))
            .Add("JUNTA", GetType(String))
            .Add("MATERIAL", GetType(String))
            .Add("BATERIA", GetType(String))
            .Add("ACTUADOR", GetType(String))
            .Add("F63str", GetType(String))
            .Add("F125str", GetType(String))
            .Add("F250str", GetType(String))
            .Add("F500str", GetType(String))
            .Add("F1000str", GetType(String))
            .Add("F2000str", GetType(String))
            .Add("F4000str", GetType(String))
            .Add("F8000str", GetType(String))
            .Add("F63ab", GetType(String))
            .Add("F125ab", GetType(String))
            .Add("F250ab", GetType(String))
            .Add("F500ab", GetType(String))
            .Add("F1000ab", GetType(String))
            .Add("F2000ab", GetType(String))
            .Add("F4000ab", GetType(String))
            .Add("F8000ab", GetType(String))
            .Add("CODIGO", GetType(String))
            .Add("TEXTO", GetType(String))
            .Add("DLLVERSION", GetType(String))


            ' Camposs para almacenar los valores del suplmento SL para VR
            .Add("rVZUnom", GetType(String))
            .Add("rVZUmin", GetType(String))
            .Add("rVZUmax", GetType(String))
            .Add("rTPmin", GetType(String))
            .Add("rTPmax", GetType(String))


        End With
        dtSilen.AcceptChanges()
    End Sub

    Public Sub cargaUno(ByVal miCalculo As DataRow)
        Try
            Dim drA As DataRow = dtSilen.NewRow
            ' Only columns present in both tables are copied; extra source columns are ignored and
            ' columns the source lacks stay unset. Each value is turned into text with ToString.
            For Each dc As DataColumn In miCalculo.Table.Columns
                If drA.Table.Columns.Contains(dc.ColumnName) Then
                    drA.Item(dc.ColumnName) = miCalculo.Item(dc.ColumnName).ToString
                End If
            Next
            ' Numbering follows the current row count, so the first row gets 1 and, with three
            ' rows already stored, the new one gets 4; any ID copied from the source is
            ' overwritten.
            drA("ID") = dtSilen.Rows.Count + 1
            ' TIPO is the ID padded with zeros to four characters, so 4 becomes "0004" and 12345
            ' stays "12345"; it also replaces any copied TIPO.
            drA("TIPO") = drA("ID").ToString.PadLeft(4, "0"c)
            dtSilen.Rows.Add(drA)

        Catch ex As Excepcion.clsError
            Throw ex
        Catch ex As Exception
            ' Any other exception is stored inside the shared error object, which is then thrown
            ' in its place.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Public Function sacaTexto(ByVal l As DataRow, ByVal miCod As String) As String
        Dim lTx As String

        Return lTx
    End Function

End Class
