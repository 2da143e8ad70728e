Imports System.Data
Imports belvovia.datos.Excepcion

Namespace Aplicacion

''' <summary>
''' Base of the table classes. Holds the connection to the database and the rows read from it;
''' getParametro and setParametro act on the first row.
''' </summary>
Public Class clsAplicacion

    Protected objDatos As BD.clsDatos
    Protected objDataSet As DataSet
    Protected objError As clsError = New clsError

    ''' <summary>
    ''' Opens the default database (xFile.skc under the common application data folder).
    ''' </summary>
    Public Sub New()
        objDatos = New BD.clsDatos
    End Sub

    ''' <summary>
    ''' Opens the database whose full path is Disco.
    ''' </summary>
    Public Sub New(Disco As String)
        objDatos = New BD.clsDatos(Disco)
    End Sub

    ''' <summary>
    ''' Value of the column in the first row, or Nothing when there is no such row or column.
    ''' </summary>
    Public Function getParametro(Nombre As String) As Object
        Try
            Return objDataSet.Tables(0).Rows(0).Item(Nombre)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sets the column in the first row. A column the table does not have is ignored.
    ''' </summary>
    Public Sub setParametro(Nombre As String, Valor As Object)
        If objDataSet.Tables(0).Columns.Contains(Nombre) Then
            objDataSet.Tables(0).Rows(0).Item(Nombre) = Valor
        End If
    End Sub

    Public Function getDataTable() As DataTable
        Return objDataSet.Tables(0)
    End Function

    Public Sub cierraDatos()
        objDatos.DesConectar()
    End Sub

End Class
End Namespace
