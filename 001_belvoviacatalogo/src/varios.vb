' Helpers that move data between DataRows, DataTables, typed objects, XML and image bytes. Option
' Compare Text makes the = comparisons here case-insensitive, so GetItem matches a column "NAME"
' to a property "Name". filaXML and filaDupli copy one row into a new all-string table named
' DATOS. ConvertToDataTable, ConvertDataTable and GetItem use reflection to map between object
' lists and tables by property name.
Option Compare Text
Option Strict On
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Xml.Serialization

Module varios
    Private objError As New belvovia.datos.Excepcion.clsError
    Private calGen As New belvovia.catalogo.calculo.clsGeneral
    ''' <summary>
    ''' Every column becomes a String column, so numbers and dates turn into their ToString text
    ''' under the current culture and DBNull cells turn into empty text.
    ''' </summary>
    Public Function filaXML(laFila As DataRow) As String
        Dim laTabla As New DataSet
        Dim nmTabla As New DataTable("DATOS")
        Dim laNuevaFila As DataRow
        For Each col As DataColumn In laFila.Table.Columns
            Dim dcTemp As New DataColumn
            dcTemp.ColumnName = col.ColumnName
            dcTemp.DataType = GetType(String)
            nmTabla.Columns.Add(dcTemp)
        Next
        laNuevaFila = nmTabla.NewRow
        For Each col As DataColumn In laFila.Table.Columns
            If laNuevaFila.Table.Columns.Contains(col.ColumnName) Then
                laNuevaFila.Item(col.ColumnName) = laFila.Item(col.ColumnName).ToString
            End If
        Next
        nmTabla.Rows.Add(laNuevaFila)
        nmTabla.AcceptChanges()
        laTabla.Tables.Add(nmTabla)
        Return laTabla.GetXml()
    End Function
    ''' <summary>
    ''' Reads the XML text into a new DataSet, inferring tables and columns when no schema is
    ''' present; text from filaXML can be read back this way.
    ''' </summary>
    Public Function strXml(elxml As String) As DataSet
        Dim dts As New DataSet
        Dim reader As New StringReader(elxml)
        dts.ReadXml(reader)
        Return dts
    End Function
    ''' <summary>
    ''' Serializes using the object's runtime type, not its declared type, then reloads the result
    ''' into an XmlDocument and returns its markup as one string.
    ''' </summary>
    Public Function ToXML(oObject As Object) As String
        Dim xmlDoc As New System.Xml.XmlDocument()
        Dim xmlSerializer As New XmlSerializer(oObject.GetType)
        Using xmlStream As New System.IO.MemoryStream
            xmlSerializer.Serialize(xmlStream, oObject)
            xmlStream.Position = 0
            xmlDoc.Load(xmlStream)
            Return xmlDoc.InnerXml
        End Using
    End Function
    Public Function ConvertToDataTable(Of T)(
                    ByVal data As IList(Of T),
                    ByVal name As String) As DataTable
        ' Columns follow the public properties of T; a Nullable(Of Integer) property becomes an
        ' Integer column.
        Dim properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(GetType(T))
        Dim table As DataTable = New DataTable
        For Each prop As PropertyDescriptor In properties
            table.Columns.Add(prop.Name, If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType))
        Next
        For Each item As T In data
            Dim row As DataRow = table.NewRow()
            For Each prop As PropertyDescriptor In properties
                ' A property returning Nothing is stored as DBNull.Value.
                row(prop.Name) = If(prop.GetValue(item), DBNull.Value)
            Next
            table.Rows.Add(row)
        Next
        ' "products" becomes "PRODUCTS".
        table.TableName = name.ToUpper
        Return table
    End Function

    ''' <summary>
    ''' Convert a DataTable to a List
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="dt"></param>
    ''' <returns></returns>
    Public Function ConvertDataTable(Of T)(dt As DataTable) As List(Of T)
        Dim lst As New List(Of T)
        ' A row that GetItem cannot map (a null cell, a column of another type) throws.
        For Each r As DataRow In dt.Rows
            Dim itm As T = GetItem(Of T)(r)
            lst.Add(itm)
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Creates and returns an item of T
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="dr"></param>
    ''' <returns></returns>
    Public Function GetItem(Of T)(dr As DataRow) As T
        Try
            Dim temp As Type = GetType(T)
            ' T needs a public parameterless constructor for Activator.CreateInstance.
            Dim obj As T = Activator.CreateInstance(Of T)()
            ' A matching property receives the raw cell value; columns with no matching property
            ' are skipped, and properties with no column keep their default.
            For Each column As DataColumn In dr.Table.Columns
                For Each pro In temp.GetProperties()
                    If pro.Name = column.ColumnName Then
                        pro.SetValue(obj, dr(column.ColumnName), Nothing)
                    Else
                        Continue For
                    End If
                Next
            Next
            Return obj
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Builds the same all-string one-row DATOS table as filaXML and returns its row, which belongs
    ''' to the new table, so edits to it leave laFila untouched.
    ''' </summary>
    Public Function filaDupli(laFila As DataRow) As DataRow
        Dim nmTabla As DataTable = New DataTable("DATOS")
        Dim laNuevaFila As DataRow
        For Each col As DataColumn In laFila.Table.Columns
            Dim dcTemp As DataColumn = New DataColumn
            dcTemp.ColumnName = col.ColumnName
            dcTemp.DataType = GetType(String)
            nmTabla.Columns.Add(dcTemp)
        Next
        laNuevaFila = nmTabla.NewRow()
        For Each col As DataColumn In laFila.Table.Columns
            If laNuevaFila.Table.Columns.Contains(col.ColumnName) Then
                laNuevaFila.Item(col.ColumnName) = laFila.Item(col.ColumnName).ToString()
            End If
        Next
        nmTabla.Rows.Add(laNuevaFila)
        ' Leaves the returned row with RowState Unchanged instead of Added.
        nmTabla.AcceptChanges()
        Return nmTabla.Rows(0)
    End Function
    ''' <summary>
    ''' Saves in the image's own RawFormat, so JPEG input gives JPEG bytes; a Nothing image returns
    ''' Nothing rather than an empty array.
    ''' </summary>
    Public Function ImageToByte(pImagen As Image) As Byte()
        Try
            If Not IsNothing(pImagen) Then
                Dim strm As MemoryStream = New MemoryStream
                pImagen.Save(strm, pImagen.RawFormat)
                Dim buf As Byte() = strm.ToArray()
                strm.Close()
                Return buf
            Else
                Return Nothing
            End If
        Catch excep As Exception
            Throw
        End Try
    End Function
End Module
