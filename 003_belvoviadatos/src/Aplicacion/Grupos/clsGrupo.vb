Imports System.Data
Imports belvovia.datos.Excepcion

Namespace Aplicacion.Grupos

''' <summary>
''' Base of the list classes: the rows of one query, as a table, a data set or a list of the
''' table class of each row. The rows are read once, when the list is built.
''' </summary>
Public MustInherit Class clsGrupo
    Inherits clsAplicacion

    Protected Disco As String

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(Disco As String)
        MyBase.New(Disco)
        Me.Disco = Disco
    End Sub

    ''' <summary>
    ''' Reads the rows of sql into a table named nombreFilas. Each ? in sql takes the next value.
    ''' </summary>
    Protected Sub carga(sql As String, nombreFilas As String, schema As Boolean, ParamArray valores() As Object)
        Try
            objDataSet = objDatos.SQL_Consultar(sql, nombreFilas, schema, , valores)
            objDatos.DesConectar()
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Public Function getListadoDS() As DataSet
        Return objDataSet
    End Function

    Public Function getListadoDT() As DataTable
        Return objDataSet.Tables(0)
    End Function

    ''' <summary>
    ''' One object per row, built from the row.
    ''' </summary>
    Public Function getListadoOBJ() As ArrayList
        Dim lista As New ArrayList
        For Each fila As DataRow In objDataSet.Tables(0).Rows
            lista.Add(getObjeto(fila))
        Next
        Return lista
    End Function

    Protected MustOverride Function getObjeto(fila As DataRow) As Object

End Class
End Namespace
