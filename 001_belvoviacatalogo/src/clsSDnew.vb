' Builds an in-memory table named SILENCIADORES and appends silencer rows copied from calculation
' rows. The constructor fixes the schema, with every column typed String. cargaSilenciador copies
' the columns both tables share, formats the dimension columns as whole numbers, and gives each
' row a sequential ID. getAlmacen hands out that same table. Failures reach callers as clsError,
' held in one shared objError field.
Option Compare Text

Imports belvovia.datos.Excepcion
Imports belvovia.luft.LuftEnums

Public Class clsSDnew
    ''' <summary>
    ''' One error object is reused by every failing call. Each non-clsError exception overwrites its
    ''' Excepcion before it is thrown, so an instance a caller kept from an earlier failure now
    ''' shows the latest cause.
    ''' </summary>
    Protected objError As belvovia.datos.Excepcion.clsError = New belvovia.datos.Excepcion.clsError
    Protected dtSilen As DataTable = New DataTable()
    ''' <summary>
    ''' Returns the live table rather than a copy, so rows added later by cargaSilenciador appear to
    ''' anyone already holding it.
    ''' </summary>
    Public ReadOnly Property getAlmacen As DataTable
        Get
            Return dtSilen
        End Get
    End Property
    Public Sub New()
        dtSilen.TableName = "SILENCIADORES"
        ' Numeric bands and dimensions are also stored as String, so the table holds display text
        ' rather than numbers.
        With dtSilen.Columns
            .Add("ID", GetType(String))
            .Add("TIPO", GetType(String))
            .Add("MODELO", GetType(String))
            .Add("TAMCELDA", GetType(String))
            .Add("BASE", GetType(String))
            .Add("NUMCELDAS", GetType(String))
            .Add("ESPACIO", GetType(String))
            .Add("ALTURA", GetType(String))
            .Add("LONGITUD", GetType(String))
            .Add("DIAMETRO", GetType(String))
            .Add("PARED", GetType(String))
            .Add("AERO", GetType(String))
            .Add("APT", GetType(String))
            .Add("LWA", GetType(String))
            .Add("VC", GetType(String))
            .Add("VS", GetType(String))
            .Add("F63", GetType(String))
            .Add("F125", GetType(String))
            .Add("F250", GetType(String))
            .Add("F500", GetType(String))
            .Add("F1000", GetType(String))
            .Add("F2000", GetType(String))
            .Add("F4000", GetType(String))
            .Add("F8000", GetType(String))
            .Add("VZU", GetType(String))
            .Add("DBA", GetType(String))
            .Add("PESO", GetType(String))
            .Add("UNIDADES", GetType(String))
            .Add("ORIGEN", GetType(String))
            .Add("CODIGO", GetType(String))
            .Add("TEXTO", GetType(String))
            .Add("DC_TEXTO", GetType(String))
            .Add("DLLVERSION", GetType(String))
            .Add("F63RI", GetType(String))
            .Add("F125RI", GetType(String))
            .Add("F250RI", GetType(String))
            .Add("F500RI", GetType(String))
            .Add("F1000RI", GetType(String))
            .Add("F2000RI", GetType(String))
            .Add("F4000RI", GetType(String))
            .Add("F8000RI", GetType(String))
            .Add("DbaRI", GetType(String))
            .Add("PoRI", GetType(String))
            .Add("F63str", GetType(String))
            .Add("F125str", GetType(String))
            .Add("F250str", GetType(String))
            .Add("F500str", GetType(String))
            .Add("F1000str", GetType(String))
            .Add("F2000str", GetType(String))
            .Add("F4000str", GetType(String))
            .Add("F8000str", GetType(String))
            .Add("DBAstr", GetType(String))
            .Add("F63RC1", GetType(String))
            .Add("F125RC1", GetType(String))
            .Add("F250RC1", GetType(String))
            .Add("F500RC1", GetType(String))
            .Add("F1000RC1", GetType(String))
            .Add("F2000RC1", GetType(String))
            .Add("F4000RC1", GetType(String))
            .Add("F8000RC1", GetType(String))
            .Add("DBARC1", GetType(String))
            .Add("F63PO", GetType(String))
            .Add("F125PO", GetType(String))
            .Add("F250PO", GetType(String))
            .Add("F500PO", GetType(String))
            .Add("F1000PO", GetType(String))
            .Add("F2000PO", GetType(String))
            .Add("F4000PO", GetType(String))
            .Add("F8000PO", GetType(String))
            .Add("DBAPO", GetType(String))
        End With
        dtSilen.AcceptChanges()
    End Sub

    Public Sub cargaSilenciador(ByVal miCalculo As DataRow, Optional ByVal str() As Integer = Nothing)
        Try
            Dim miSil = dtSilen.NewRow
            ' Columns are matched by name and only those present in both tables are copied. Extra
            ' source columns are ignored, and target columns missing from the source stay DBNull.
            For Each columnCalculo As DataColumn In miCalculo.Table.Columns
                If miSil.Table.Columns.Contains(columnCalculo.ColumnName) Then
                    Select Case columnCalculo.ColumnName
                        Case "BASE", "ALTURA", "LONGITUD", "DIAMETRO", "PESO", "VZU"
                            ' Values are rounded to whole numbers and given group separators. In a
                            ' comma culture, 12345 becomes 12,345 and 1234.6 becomes 1,235. An
                            ' empty or non-numeric value makes CInt throw, which the Catch below
                            ' wraps.
                            miSil(columnCalculo.ColumnName) = Format(CInt(miCalculo(columnCalculo.ColumnName).ToString), "#,##0")
                        Case Else
                            miSil(columnCalculo.ColumnName) = miCalculo(columnCalculo.ColumnName).ToString
                    End Select
                End If
            Next
            ' MODELO is DBNull only when the source has no MODELO column. A source MODELO holding
            ' DBNull was copied as an empty string, so the TIPO fallback does not apply then.
            With miSil
                ' The ID is based on the row count before Rows.Add, so the third row added gets
                ' 0003.
                miSil("ID") = (dtSilen.Rows.Count + 1).ToString.PadLeft(4, "0")
                ' MAS/MAK rows name their product in TIPO alone; the store's Mod. column shows it.
                If IsDBNull(.Item("MODELO")) Then .Item("MODELO") = .Item("TIPO")
            End With
            dtSilen.Rows.Add(miSil)
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
End Class
