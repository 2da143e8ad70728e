Option Compare Text
Option Strict Off
Option Explicit On

Imports Jet.OleDb

Namespace dsBelvoviaPIOTableAdapters

    ''' <summary>
    ''' What the three adapters of dsBelvoviaPIO share: the connection, the read of one project's
    ''' rows, the next free Id and the write of a table's pending rows. The columns read and
    ''' written are those of the typed table.
    ''' </summary>
    Public MustInherit Class taBase
        Public Property Connection As OleDbConnection
        Protected MustOverride ReadOnly Property Tabla As String
        Protected MustOverride ReadOnly Property CampoPID As String

        Private Function Columnas(dt As DataTable) As String
            Return String.Join(", ", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        End Function

        Protected Sub Llena(dt As DataTable, pid As Integer)
            Dim cmd As New OleDbCommand(String.Format("SELECT {0} FROM {1} WHERE {2} = ?", Columnas(dt), Tabla, CampoPID), Connection)
            cmd.Parameters.Add(New OleDbParameter("pid", pid))
            Using da As New OleDbDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Sub

        ''' <summary>
        ''' One more than the highest Id; a table without rows has no maximum and throws, which the
        ''' callers take as "start at 1".
        ''' </summary>
        Public Function NextID() As Integer
            Dim cmd As New OleDbCommand(String.Format("SELECT MAX(Id) + 1 FROM {0}", Tabla), Connection)
            Dim abierta As Boolean = Connection.State = ConnectionState.Open
            If Not abierta Then Connection.Open()
            Try
                Return CInt(cmd.ExecuteScalar())
            Finally
                If Not abierta Then Connection.Close()
            End Try
        End Function

        Public Function Update(dt As DataTable) As Integer
            Using da As New OleDbDataAdapter(String.Format("SELECT {0} FROM {1}", Columnas(dt), Tabla), Connection)
                Dim cb As New OleDbCommandBuilder(da)
                Return da.Update(dt)
            End Using
        End Function
    End Class

    Public Class taPROYECTOS
        Inherits taBase
        Protected Overrides ReadOnly Property Tabla As String = "tbl_Proyectos"
        Protected Overrides ReadOnly Property CampoPID As String = "Id"

        Public Function GetDataByPID(pid As Integer) As dsBelvoviaPIO.PROYECTOSDataTable
            Dim dt As New dsBelvoviaPIO.PROYECTOSDataTable
            Llena(dt, pid)
            Return dt
        End Function
    End Class

    Public Class taLINEAS
        Inherits taBase
        Protected Overrides ReadOnly Property Tabla As String = "tbl_Proyectos_Lineas"
        Protected Overrides ReadOnly Property CampoPID As String = "Id_Proyecto"

        Public Function GetDataByPID(pid As Integer) As dsBelvoviaPIO.LINEASDataTable
            Dim dt As New dsBelvoviaPIO.LINEASDataTable
            Llena(dt, pid)
            Return dt
        End Function
    End Class

    Public Class taDocumentos
        Inherits taBase
        Protected Overrides ReadOnly Property Tabla As String = "tbl_Proyectos_Documentos"
        Protected Overrides ReadOnly Property CampoPID As String = "Id_Proyecto"

        Public Function GetDataByPID(pid As Integer) As dsBelvoviaPIO.DocumentosDataTable
            Dim dt As New dsBelvoviaPIO.DocumentosDataTable
            Llena(dt, pid)
            Return dt
        End Function
    End Class

End Namespace
